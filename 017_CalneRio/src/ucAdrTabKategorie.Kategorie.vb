' Implements the category tab of an address editor: a checked list of address categories and a
' tree of address groups, both loaded for the current IdAdr and written back by ActionSave.
' RefreshKategorie fills the list with each category's link state. LoadTVKategorie builds the tree
' from one joined query, storing each node's level and ID in its Tag and keeping the loaded check
' value beside the editable one. ActionEdit enters edit mode, and the checking handlers block
' changes outside it and on non-group nodes. ActionSave syncs categories and changed groups,
' stamps the address, then refreshes and raises OnButtonSaveClick.
Imports System.ComponentModel
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraTreeList.Nodes
Imports Microsoft.Data.SqlClient
Imports ValvaLia
Imports LanviVo
Imports CalbeTra
Imports DorlaVex
Imports MidetorNGgen

Partial Public Class ucAdrTabKategorie
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls

#Region "DECLARATION"

#End Region

#Region "ACTION-FUNCTIONS"
    ''' <summary>
    ''' Returns 0 on failure and IdAdr on success. Categories are synced first, then groups, then
    ''' the address row is stamped, and only after the custom check passes does the control leave
    ''' edit mode and reload.
    ''' </summary>
    Public Function ActionSave() As Integer Implements IAdrTabControls.ActionSave
        ' At least one category must stay checked. Otherwise nothing is written and the tab stays
        ' in edit mode.
        If clbcKategorie.CheckedItems.Count = 0 Then
            C_MssgBox.Meldung("FE-AD-09", ucMssgBoxTyp.Critical, "", "")
            Return 0
        End If
        For i = 0 To clbcKategorie.Items.Count - 1
            ' Every checked item calls the insert procedure, not only newly checked ones.
            ' Unchecked items instead look up the existing link row and delete it by its ID, so an
            ' unchecked, never-linked category causes no write.
            If clbcKategorie.Items(i).CheckState = CheckState.Checked Then
                Dim Sql = "midetor_ADR_KAT_INS"
                Dim PAR As SqlParameter() = {C_Data.ParBindInt32("ID_ADR", IdAdr),
                                             C_Data.ParBindInt32("ID_T_KAT_ADRESS", DirectCast(clbcKategorie.Items(i).Value, MyList).ID),
                                             C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User)}
                C_Data.Table(Sql, PAR)
            Else
                ' The ID is appended after a literal 0, so ID 12 gives the text "=012", which SQL
                ' reads as 12.
                Dim DT As DataTable = C_Data.Table("SELECT ID FROM ADR_KAT WHERE ID_ADR = " & IdAdr & " AND ID_T_KAT_ADRESS =0" & DirectCast(clbcKategorie.Items(i).Value, MyList).ID)
                If DT.Rows.Count > 0 Then
                    Dim Sql As String = "midetor_ADR_KAT_DEL"
                    Dim PAR As SqlParameter() = {C_Data.ParBindInt32("ID", DT.Rows(0)("ID")),
                                                 C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User)}
                    C_Data.Table(Sql, PAR)
                End If
                DT = Nothing
            End If
        Next

        Dim IdT0 As TreeListNode = Nothing
        Dim IdT1 As TreeListNode = Nothing
        Dim IdT2 As TreeListNode = Nothing
        For i0 = 0 To tlGruppe.Nodes.Count - 1
            IdT2 = tlGruppe.Nodes(i0)
            IdT0 = IdT2
            ' The upper bound is Nodes.Count, one past the last child, on purpose. A node with no
            ' children still gets exactly one pass that processes the node itself. When children
            ' exist, the extra pass is skipped by the Continue below. The same pattern at the next
            ' level lets leaves at depth one, two or three each be visited once.
            For i1 = 0 To IdT2.Nodes.Count
                IdT2 = IdT0

                If IdT2.Nodes.Count = 0 Then
                    IdT2 = IdT2
                    IdT1 = IdT2
                Else
                    If IdT2.Nodes.Count = i1 Then Continue For
                    IdT2 = IdT2.Nodes(i1)
                    IdT1 = IdT2
                End If
                For i2 = 0 To IdT2.Nodes.Count
                    IdT2 = IdT1
                    If IdT2.Nodes.Count = 0 Then
                        IdT2 = IdT2
                    Else
                        If IdT2.Nodes.Count = i2 Then Continue For
                        IdT2 = IdT2.Nodes(i2)
                    End If

                    ' Only real group nodes (level tag "ID_0") carry a checkbox. Area and subarea
                    ' nodes are passed over.
                    If IdT2.Tag(0) = "ID_0" Then
                        ' The OLD cell holds the value loaded from the database, so only groups
                        ' whose check changed since loading are inserted or deleted.
                        If (IdT2("OLD").ToString = IdT2("CHK").ToString) = False Then
                            If IdT2("CHK") = True Then
                                Dim Sql As String = "midetor_ADR_GR_INS"
                                Dim PAR As SqlParameter() = {C_Data.ParBindInt32("ID_ADR", IdAdr),
                                                             C_Data.ParBindInt32("ID_T_GR_ADRESS", IdT2.Tag(1)),
                                                             C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User)}
                                C_Data.Table(Sql, PAR)
                            Else
                                Dim DT As DataTable = C_Data.Table("SELECT ID FROM ADR_GR WHERE ID_ADR = " & IdAdr & " AND ID_T_GR_ADRESS =0" & IdT2.Tag(1))
                                If DT.Rows.Count > 0 Then
                                    Dim Sql As String = "midetor_ADR_GR_DEL"
                                    Dim PAR As SqlParameter() = {C_Data.ParBindInt32("ID", DT.Rows(0)("ID")),
                                                                 C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User)}
                                    C_Data.Table(Sql, PAR)
                                End If
                                DT = Nothing
                            End If
                        End If
                    End If
                Next
            Next
        Next

        ' Marks the address as having changed sub-data, even when no group or category actually
        ' changed.
        C_Data.ExecuteSQL(" UPDATE ADR SET  DATUM_ANDERUNG_SUBDATA  = GETDATE()  WHERE ID = " & IdAdr)
        _IsChanged = True
        ' If the custom save check fails, the method returns before EnableButtons(True). The data
        ' is already written, but the tab stays in edit mode.
        If Not C_Adr.RunCustSpeichernPruf(IdAdr, AdrTab) Then Return 0

        EnableButtons(True)
        RefreshData(0)

        C_Adr.ExecuteCustomAddon(Me, IdAdr, AdrTab, "SAVE", Nothing)

        RaiseEvent OnButtonSaveClick(IdAdr) 'Can be used outside
        Return IdAdr
    End Function

    ''' <summary>
    ''' A read-only tab shows an error and returns False without entering edit mode.
    ''' </summary>
    Public Function ActionEdit(isNew As Boolean) As Boolean Implements IAdrTabControls.ActionEdit
        If IsReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Critical, "", "")
            Return False
        End If
        EnableButtons(False)
        Return True
    End Function

#End Region

#Region "ACTION-BUTTONS"
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        ActionEdit(False)
    End Sub
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ActionSave()
    End Sub
    ''' <summary>
    ''' The Save button's Enabled state after the click is the success signal. If it is still
    ''' enabled, the save did not leave edit mode and the form stays open.
    ''' </summary>
    Private Sub bbiSpeichernClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichernClose.ItemClick
        bbiSpeichern.PerformClick()
        If bbiSpeichern.Enabled = True Then Return

        bbiClose.PerformClick()
    End Sub
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ActionEditCancel()
    End Sub
#End Region

#Region "BUTTONS"
    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        ' An outside subscriber to OnButtonCloseClick takes over closing. Without one, the hosting
        ' form is closed, if there is one.
        If OnButtonCloseClickEvent IsNot Nothing Then
            RaiseEvent OnButtonCloseClick() 'Can be used outside
        Else
            ParentForm?.Close()

        End If
    End Sub
    Private Sub bbiAlert_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAlert.ItemClick
        ' The alert form is disposed right after RunInForm returns.
        Dim F = New F_Alert
        F.RunInForm("ADR", IdAdr)
        F.Dispose()
    End Sub
    Private Sub bbiInfo_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiInfo.ItemClick
        C_Adr.RunAdrInfo(IdAdr, AdrTab, Nothing)
    End Sub
#End Region

    Private Sub tlGruppe_CustomNodeCellEdit(sender As Object, e As DevExpress.XtraTreeList.GetCustomNodeCellEditEventArgs) Handles tlGruppe.CustomNodeCellEdit
        If e.Column Is tlcChecked Then
            ' Area and subarea nodes hold "" instead of a Boolean in this column. A plain text
            ' editor is swapped in so no checkbox is drawn for them.
            If e.Node.Tag(0) <> "ID_0" Then
                Dim repositoryItem As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
                e.RepositoryItem = repositoryItem
            End If
        End If
    End Sub
    Private Sub tlGruppe_ShowingEditor(sender As Object, e As CancelEventArgs) Handles tlGruppe.ShowingEditor
        If tlGruppe.FocusedColumn Is tlcChecked Then
            ' Editing the check cell is blocked on every node that is not a group. Together with
            ' the editor swap above, only groups can be ticked.
            If tlGruppe.FocusedNode.Tag(0) <> "ID_0" Then
                e.Cancel = True
            End If
        End If
    End Sub
    Private Sub sbExpand_Click(sender As Object, e As EventArgs) Handles sbExpand.Click
        tlGruppe.ExpandAll()
    End Sub
    Private Sub sbCollapse_Click(sender As Object, e As EventArgs) Handles sbCollapse.Click
        tlGruppe.CollapseAll()
    End Sub

    Private Sub RefreshKategorie()
        clbcKategorie.Items.Clear()
        Dim Par As SqlParameter() = {C_Data.ParBindInt32("ID_ADR", IdAdr)}
        Dim DT As DataTable = C_Data.Table("midetor_T_KAT_ADRESS_SEL", Par)
        For i As Integer = 0 To DT.Rows.Count - 1
            ' An item starts checked when the procedure returned a non-null ADR_KATID, i.e. the
            ' address already has a link to that category.
            clbcKategorie.Items.Add(New MyList(DT.Rows(i)("LANG").ToString, CInt(DT.Rows(i)("ID")), CStr(DT.Rows(i)("TYP"))), Not IsDBNull(DT.Rows(i)("ADR_KATID")))
        Next
        For i As Integer = 0 To DT.Rows.Count - 1
            ' Items were added in row order into a cleared list, so row index i matches item index
            ' i when disabling entries flagged UNZULASSIG.
            If DT.Rows(i)("UNZULASSIG") = True Then
                clbcKategorie.Items(i).Enabled = False
            End If
        Next
        DT = Nothing
    End Sub


    Private Sub LoadTVKategorie()
        WaitCursor.Show(Me)
        ' BeginUnboundLoad/EndUnboundLoad batch the node appends so the tree is not redrawn per
        ' row.
        tlGruppe.BeginUnboundLoad()
        tlGruppe.Show()
        tlGruppe.ClearNodes()

        Dim IdT0 As TreeListNode = Nothing
        Dim IdT1 As TreeListNode = Nothing
        Dim IdT2 As TreeListNode = Nothing
        Dim IdTx As TreeListNode = Nothing
        Dim index As Integer

        ' Each row is one group with its subarea and area, if any. CHK is 1 when an ADR_GR link
        ' exists for this address. The ORDER BY keeps rows of the same area and subarea adjacent,
        ' which the duplicate checks below depend on.
        Dim DT As DataTable = C_Data.Table("SELECT              T_GR_ADRESS.ID AS ID_0,T_GR_ADRESS.KURZ              KURZ_0,T_GR_ADRESS.LANG              LANG_0, T_GR_ADRESS_UNTERBEREICH.ID AS ID_1,T_GR_ADRESS_UNTERBEREICH.KURZ KURZ_1,T_GR_ADRESS_UNTERBEREICH.LANG LANG_1, T_GR_ADRESS_BEREICH.ID      AS ID_2,T_GR_ADRESS_BEREICH.KURZ      KURZ_2,T_GR_ADRESS_BEREICH.LANG      LANG_2, CAST (ISNULL(ADR_GR.ID,0) as bit) AS CHK FROM T_GR_ADRESS LEFT JOIN T_GR_ADRESS_UNTERBEREICH ON T_GR_ADRESS_UNTERBEREICH.ID = T_GR_ADRESS.ID_T_GR_ADRESS_UNTERBEREICH LEFT JOIN T_GR_ADRESS_BEREICH ON T_GR_ADRESS_BEREICH.ID = T_GR_ADRESS_UNTERBEREICH.ID_T_GR_ADRESS_BEREICH LEFT JOIN ADR_GR ON ADR_GR.ID_T_GR_ADRESS = T_GR_ADRESS.ID AND ID_ADR = " & IdAdr & " WHERE T_GR_ADRESS.UNZULASSIG = 0" & C_Selection.ACL("T_GR_ADRESS", CInt("0" & IdAclOrg)) & " AND ISNULL(T_GR_ADRESS_UNTERBEREICH.UNZULASSIG,0) = 0 " & C_Selection.ACL("T_GR_ADRESS_UNTERBEREICH", CInt("0" & IdAclOrg)) & " And ISNULL(T_GR_ADRESS_BEREICH.UNZULASSIG,0) = 0" & C_Selection.ACL("T_GR_ADRESS_BEREICH", CInt("0" & IdAclOrg)) & " ORDER BY T_GR_ADRESS_BEREICH.LDNR, T_GR_ADRESS_UNTERBEREICH.LDNR, T_GR_ADRESS.LDNR")
        For i0 = 0 To DT.Rows.Count - 1
            ' index is the deepest level present in the row. With an area, IdT2 holds the area at
            ' root, IdT1 the subarea and IdT0 the group. With only a subarea, IdT2 is the subarea
            ' and IdT1 the group. With neither, IdT2 is the group itself at root.
            If Not IsDBNull(DT.Rows(i0)("ID_2")) Then
                index = 2
            ElseIf Not IsDBNull(DT.Rows(i0)("ID_1")) Then
                index = 1
            Else
                index = 0
            End If
            ' A new node is appended only when level or ID differs from the last node created in
            ' that slot. Consecutive rows of the same area therefore reuse one parent node.
            If IdT2 Is Nothing OrElse IdT2.Tag(0) <> "ID_" & index OrElse IdT2.Tag(1) <> DT.Rows(i0)("ID_" & index) Then
                ' The first and last cells both get the loaded check value for groups and "" for
                ' other levels. One is edited by the user, and the other is kept as the OLD value
                ' ActionSave compares against.
                IdT2 = tlGruppe.AppendNode(New Object() {If(index = 0, If(CBool(DT.Rows(i0)("CHK")), True, False), ""), DT.Rows(i0)("KURZ_" & index), DT.Rows(i0)("LANG_" & index), If(index = 0, If(CBool(DT.Rows(i0)("CHK")), True, False), "")}, IdTx)
                IdT2.Tag = New Object() {("ID_" & index), DT.Rows(i0)("ID_" & index)}
            End If

            If index >= 1 Then
                If IdT1 Is Nothing OrElse IdT1.Tag(0) <> "ID_" & CStr(index - 1) OrElse IdT1.Tag(1) <> DT.Rows(i0)("ID_" & CStr(index - 1)) Then
                    IdT1 = tlGruppe.AppendNode(New Object() {If(index - 1 = 0, If(CBool(DT.Rows(i0)("CHK")), True, False), ""), DT.Rows(i0)("KURZ_" & CStr(index - 1)), DT.Rows(i0)("LANG_" & CStr(index - 1)), If(index - 1 = 0, If(CBool(DT.Rows(i0)("CHK")), True, False), "")}, IdT2)
                    IdT1.Tag = New Object() {("ID_" & CStr(index - 1)), DT.Rows(i0)("ID_" & CStr(index - 1))}
                End If
            End If
            If index >= 2 Then
                If IdT0 Is Nothing OrElse IdT0.Tag(0) <> "ID_" & CStr(index - 2) OrElse IdT0.Tag(1) <> DT.Rows(i0)("ID_" & CStr(index - 2)) Then
                    IdT0 = tlGruppe.AppendNode(New Object() {If(index - 2 = 0, If(CBool(DT.Rows(i0)("CHK")), True, False), ""), DT.Rows(i0)("KURZ_" & CStr(index - 2)), DT.Rows(i0)("LANG_" & CStr(index - 2)), If(index - 2 = 0, If(CBool(DT.Rows(i0)("CHK")), True, False), "")}, IdT1)
                    IdT0.Tag = New Object() {("ID_" & CStr(index - 2)), DT.Rows(i0)("ID_" & CStr(index - 2))}
                End If
            End If
        Next
        DT = Nothing

        tlGruppe.EndUnboundLoad()
        WaitCursor.Close()
        tlGruppe.Appearance.OddRow.Reset()
        tlGruppe.Appearance.EvenRow.Reset()
        tlGruppe.ExpandAll()
        tlGruppe.BestFitColumns()
    End Sub

    Private Sub clbcKategorie_ItemChecking(sender As Object, e As ItemCheckingEventArgs) Handles clbcKategorie.ItemChecking
        ' Outside edit mode every attempt to change a category's check state is cancelled.
        If IsEditMode = False Then
            e.Cancel = True
        End If
    End Sub


#Region "KATEGORIE_CHECK"
    ''' <summary>
    ''' Returns True as soon as any item is checked or indeterminate, and False for an empty list.
    ''' </summary>
    Private Function Kategorie_Check() As Boolean
        Kategorie_Check = False

        For i As Integer = 0 To clbcKategorie.ItemCount - 1
            If clbcKategorie.Items(i).CheckState <> CheckState.Unchecked Then
                Kategorie_Check = True
                Exit For
            End If
        Next
    End Function


#End Region
End Class
