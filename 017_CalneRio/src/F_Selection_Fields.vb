' Shows a tree of a module's columns so the user can pick one field, and returns the pick to the
' caller. Run fills tlFields from C_Gen.FillModuleColumns. Columns with a group go under an
' expanded group node, and the rest go at root level. The form is then shown modally. bOk records
' the first selected field into the form's arlID list, and on OK Run hands that list to the
' caller. Form position is restored before showing and saved on closing.
Imports MidetorNGgen
Imports LanviVo
Imports CalbeTra
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Docking

Public Class F_Selection_Fields
    ''' <summary>
    ''' bOk_Click fills this with {node Tag, first cell} pairs, and Run hands it out. It is never
    ''' cleared in this class.
    ''' </summary>
    Dim arlID As New ArrayList
    Public Function Run(ByVal pNodeTag As String, ByRef pArrListIdByref As ArrayList) As Boolean

        MidetorLocCore.C_Loc.LoadFormStrings(Me, True)

        Dim resp As Boolean
        Dim MyModuleConfig As ModuleConfig
        Dim dxNode, dxNodeGroup, dxNodeHelp As DevExpress.XtraTreeList.Nodes.TreeListNode
        Dim arlGroup As ArrayList
        Dim arlNodeGroup() As DevExpress.XtraTreeList.Nodes.TreeListNode

        Dim appAction = New C_FormAction(Me)

        appAction.InitCustomActionMenu()

        MyModuleConfig = C_Gen.FillModuleColumns(pNodeTag, "")

        tlFields.Nodes.Clear()
        dxNode = Nothing
        arlGroup = New ArrayList

        ' The first pass collects each distinct non-empty group name once, in first-use order.
        ' Group nodes therefore appear in that order, above all ungrouped fields.
        For i = 0 To MyModuleConfig.Columns.Count - 1
            If MyModuleConfig.Columns(i).Group.ToString <> "" Then
                If Not arlGroup.Contains(MyModuleConfig.Columns(i).Group.ToString) Then
                    arlGroup.Add(MyModuleConfig.Columns(i).Group.ToString)
                End If
            End If
        Next

        ' ReDim with Count gives Count+1 slots, and the last stays Nothing. The lookup below still
        ' finds every column's group before reaching that slot, because each non-empty group was
        ' collected in the first pass.
        ReDim arlNodeGroup(arlGroup.Count)
        For i = 0 To arlGroup.Count - 1
            arlNodeGroup(i) = tlFields.AppendNode(New Object() {arlGroup(i)}, dxNode)
            arlNodeGroup(i).HasChildren = True
            arlNodeGroup(i).Tag = arlGroup(i)
            arlNodeGroup(i).Expanded = True
        Next

        For i = 0 To MyModuleConfig.Columns.Count - 1
            If MyModuleConfig.Columns(i).Group.ToString = "" Then
                dxNodeHelp = tlFields.AppendNode(New Object() {MyModuleConfig.Columns(i).Caption.ToString}, dxNode)
                ' The Tag holds the column ID as text, and bOk_Click returns it together with the
                ' caption cell.
                dxNodeHelp.Tag = MyModuleConfig.Columns(i).ColumnID.ToString
            Else
                For j = 0 To UBound(arlNodeGroup)
                    If arlNodeGroup(j).Tag = MyModuleConfig.Columns(i).Group.ToString Then
                        dxNodeHelp = tlFields.AppendNode(New Object() {MyModuleConfig.Columns(i).Caption.ToString}, arlNodeGroup(j))
                        dxNodeHelp.Tag = MyModuleConfig.Columns(i).ColumnID.ToString
                        Exit For
                    End If
                Next
            End If
        Next

        C_Position.LoadFormDX(Me)

        resp = False
        ' On OK the caller's original list is emptied, and the caller's variable then refers to
        ' this form's arlID. On any other result the caller's list is left as it was and False is
        ' returned.
        If Me.ShowDialog = Windows.Forms.DialogResult.OK Then
            resp = True
            pArrListIdByref.Clear()
            pArrListIdByref = arlID
        End If

        Run = resp
    End Function


    Private Function GetItemLink(ByVal pData As IDataObject) As DevExpress.XtraNavBar.NavBarItemLink
        Return TryCast(pData.GetData(GetType(DevExpress.XtraNavBar.NavBarItemLink)), DevExpress.XtraNavBar.NavBarItemLink)
    End Function

    Private Sub nbcField_Sel_DoubleClick(sender As Object, e As EventArgs)
        Dim itemlink As Object

        itemlink = sender.selectedlink
        If itemlink Is Nothing Then Exit Sub

        itemlink.dispose()

    End Sub

    ''' <summary>
    ''' Saves the position that Run restored with C_Position.LoadFormDX.
    ''' </summary>
    Private Sub F_ColumnSelect_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        LanviVo.C_Position.SaveFormDX(Me)
    End Sub

    Private Sub F_ColumnSelect_Shown(sender As Object, e As EventArgs) Handles Me.Shown

    End Sub

    Private Sub tlFields_DoubleClick(sender As Object, e As EventArgs) Handles tlFields.DoubleClick
        ' Double-clicking the tree acts like pressing OK.
        bOk.PerformClick()
    End Sub

    Private Sub tlFields_NodeCellStyle(sender As Object, e As DevExpress.XtraTreeList.GetCustomNodeCellStyleEventArgs) Handles tlFields.NodeCellStyle
        ' Group nodes are created with HasChildren True, so they render bold while field nodes
        ' stay regular.
        e.Appearance.FontStyleDelta = IIf(e.Node.HasChildren, FontStyle.Bold, FontStyle.Regular)
    End Sub

    Private Sub bOk_Click(sender As Object, e As EventArgs) Handles bOk.Click
        Dim intGroup, intNode As Integer

        If tlFields.Selection.Count = 0 Then Exit Sub

        ' Children of group nodes and ungrouped root fields are checked, and only the first selected
        ' one is kept. The form still closes with OK when nothing is collected, since bOk carries
        ' DialogResult.OK.
        For i = 0 To tlFields.Nodes.Count - 1
            If tlFields.Nodes(i).HasChildren Then
                For j = 0 To tlFields.Nodes(i).Nodes.Count - 1
                    If tlFields.Nodes(i).Nodes(j).Selected Then
                        arlID.Add({tlFields.Nodes(i).Nodes(j).Tag, tlFields.Nodes(i).Nodes(j)(0)})
                        Exit Sub
                    End If
                Next
            ElseIf tlFields.Nodes(i).Selected Then
                arlID.Add({tlFields.Nodes(i).Tag, tlFields.Nodes(i)(0)})
                Exit Sub
            End If
        Next

    End Sub


End Class
