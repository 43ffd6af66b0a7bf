' Keeps ten checkboxes, an L and an S box for each of levels 0 to 4, in step with the focused node
' of the tlZugriffs tree. Each box handler applies the pair rule and then GenValue copies all ten
' boxes into the node's columns and its ACTUAL string. The pair rule is: S on forces L on, and L
' off clears S, except that on the ADR_TAB_ADRESSE1 node L cannot be turned off. Cell edits in the
' tree are routed through the same handlers, so both input paths share one set of rules. On Shown
' the user's ACL row decides which levels are visible and where their groups sit, and the two bulk
' buttons rewrite every node recursively.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports LanviVo
Imports DorlaVex
Imports ValvaLia

Partial Public Class F_ZugriffsRechteN
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Unchecking L also clears S, because S is only kept together with L. On the node tagged
    ''' ADR_TAB_ADRESSE1 the uncheck is reverted instead, so L stays on there. While bolLoad is set
    ''' nothing runs, so loading the boxes does not write back into the node.
    ''' </summary>
    Private Sub uccL3_ValueChanged() Handles uccL3.ValueChanged
        If bolLoad = False Then
            If uccL3.ValueChecked = False Then
                If tlZugriffs.FocusedNode.Tag = "ADR_TAB_ADRESSE1" Then
                    uccL3.ValueChecked = True
                Else
                    uccS3.ValueChecked = False
                End If
            End If
            GenValue()
        End If
    End Sub

    ''' <summary>
    ''' Checking S pulls L on with it; unchecking S leaves L unchanged.
    ''' </summary>
    Private Sub uccS3_ValueChanged() Handles uccS3.ValueChanged
        If bolLoad = False Then
            If uccS3.ValueChecked = True Then
                uccL3.ValueChecked = True
            End If
            GenValue()
        End If
    End Sub

    ''' <summary>
    ''' Same pair rule as for level 3, applied to level 2.
    ''' </summary>
    Private Sub uccL2_ValueChanged() Handles uccL2.ValueChanged
        If bolLoad = False Then
            If uccL2.ValueChecked = False Then
                If tlZugriffs.FocusedNode.Tag = "ADR_TAB_ADRESSE1" Then
                    uccL2.ValueChecked = True
                Else
                    uccS2.ValueChecked = False
                End If
            End If
            GenValue()
        End If
    End Sub

    ''' <summary>
    ''' Same S-forces-L rule as the other levels.
    ''' </summary>
    Private Sub uccS2_ValueChanged() Handles uccS2.ValueChanged
        If bolLoad = False Then
            If uccS2.ValueChecked = True Then
                uccL2.ValueChecked = True
            End If
            GenValue()
        End If
    End Sub

    Private Sub uccL1_ValueChanged() Handles uccL1.ValueChanged
        If bolLoad = False Then
            If uccL1.ValueChecked = False Then
                If tlZugriffs.FocusedNode.Tag = "ADR_TAB_ADRESSE1" Then
                    uccL1.ValueChecked = True
                Else
                    uccS1.ValueChecked = False
                End If
            End If
            GenValue()
        End If
    End Sub

    Private Sub uccS1_ValueChanged() Handles uccS1.ValueChanged
        If bolLoad = False Then
            If uccS1.ValueChecked = True Then
                uccL1.ValueChecked = True
            End If
            GenValue()
        End If
    End Sub

    Private Sub uccL0_ValueChanged() Handles uccL0.ValueChanged
        If bolLoad = False Then
            If uccL0.ValueChecked = False Then
                If tlZugriffs.FocusedNode.Tag = "ADR_TAB_ADRESSE1" Then
                    uccL0.ValueChecked = True
                Else
                    uccS0.ValueChecked = False
                End If
            End If
            GenValue()
        End If
    End Sub

    Private Sub uccS0_ValueChanged() Handles uccS0.ValueChanged
        If bolLoad = False Then
            If uccS0.ValueChecked = True Then
                uccL0.ValueChecked = True
            End If
            GenValue()
        End If
    End Sub


    ''' <summary>
    ''' Without a focused node there is nothing to write to, so the call does nothing.
    ''' </summary>
    Private Sub GenValue()
        If tlZugriffs.FocusedNode Is Nothing = False Then
            ' The order is L0,S0,L1,S1 up to L4,S4, one digit per box. For example, with L0, S0
            ' and L1 checked and all others off, the result is "1110000000".
            Dim strValue As String = IIf(uccL0.ValueChecked = True, 1, 0) &
                                     IIf(uccS0.ValueChecked = True, 1, 0) &
                                     IIf(uccL1.ValueChecked = True, 1, 0) &
                                     IIf(uccS1.ValueChecked = True, 1, 0) &
                                     IIf(uccL2.ValueChecked = True, 1, 0) &
                                     IIf(uccS2.ValueChecked = True, 1, 0) &
                                     IIf(uccL3.ValueChecked = True, 1, 0) &
                                     IIf(uccS3.ValueChecked = True, 1, 0) &
                                     IIf(uccL4.ValueChecked = True, 1, 0) &
                                     IIf(uccS4.ValueChecked = True, 1, 0)

            ' The node's boolean columns are overwritten from the boxes, so any rule a handler
            ' applied shows up in the tree cells too.
            tlZugriffs.FocusedNode.Item("L4") = uccL4.ValueChecked
            tlZugriffs.FocusedNode.Item("S4") = uccS4.ValueChecked
            tlZugriffs.FocusedNode.Item("L3") = uccL3.ValueChecked
            tlZugriffs.FocusedNode.Item("S3") = uccS3.ValueChecked
            tlZugriffs.FocusedNode.Item("L2") = uccL2.ValueChecked
            tlZugriffs.FocusedNode.Item("S2") = uccS2.ValueChecked
            tlZugriffs.FocusedNode.Item("L1") = uccL1.ValueChecked
            tlZugriffs.FocusedNode.Item("S1") = uccS1.ValueChecked
            tlZugriffs.FocusedNode.Item("L0") = uccL0.ValueChecked
            tlZugriffs.FocusedNode.Item("S0") = uccS0.ValueChecked
            tlZugriffs.FocusedNode.Item("ACTUAL") = strValue

        End If
    End Sub


    Private Sub F_ZugriffsRechteDX_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        C_Position.SaveFormDX(Me)
    End Sub

    Private Sub F_ZugriffsRechteDX_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The value -1 stands for no level at all; it hides every group below.
        Dim intRequierdRights As Integer = -1

        ' Only the first row is read. The highest level whose ID_ACL column is not null wins, so a
        ' row with ID_ACL_3 and ID_ACL_1 set gives 3.
        Dim dt As DataTable = C_Data.Table("SELECT ID_ACL_4,ID_ACL_3,ID_ACL_2,ID_ACL_1,ID_ACL_0 FROM ACL WHERE ID IN (SELECT ID_ACL_ZENTRALE FROM USERS WHERE ID =  " & C_SharedData.ID_User & ")")
        If dt.Rows.Count <> 0 Then
            If IsDBNull(dt.Rows(0)("ID_ACL_4")) = False Then
                intRequierdRights = 4
            Else
                If IsDBNull(dt.Rows(0)("ID_ACL_3")) = False Then
                    intRequierdRights = 3
                Else
                    If IsDBNull(dt.Rows(0)("ID_ACL_2")) = False Then
                        intRequierdRights = 2
                    Else
                        If IsDBNull(dt.Rows(0)("ID_ACL_1")) = False Then
                            intRequierdRights = 1
                        Else
                            If IsDBNull(dt.Rows(0)("ID_ACL_0")) = False Then
                                intRequierdRights = 0
                            End If
                        End If
                    End If
                End If
            End If
        End If
        dt = Nothing

        ' Levels from 0 up to the found level are shown, and higher ones are hidden.
        gcACL4.Visible = (intRequierdRights >= 4)
        gcACL3.Visible = (intRequierdRights >= 3)
        gcACL2.Visible = (intRequierdRights >= 2)
        gcACL1.Visible = (intRequierdRights >= 1)
        gcACL0.Visible = (intRequierdRights >= 0)

        ' Choose returns Nothing for an index below 1, and that converts to 0 as Top. For level 2,
        ' gcACL4 and gcACL3 get 0 (they are hidden), gcACL2 gets 0, gcACL1 gets 70 and gcACL0 gets
        ' 140. The visible groups therefore stack from the top with the highest level first.
        gcACL4.Top = Choose(intRequierdRights - 3, 0, 70, 140, 210, 280)
        gcACL3.Top = Choose(intRequierdRights - 2, 0, 70, 140, 210, 280)
        gcACL2.Top = Choose(intRequierdRights - 1, 0, 70, 140, 210, 280)
        gcACL1.Top = Choose(intRequierdRights - 0, 0, 70, 140, 210, 280)
        gcACL0.Top = Choose(intRequierdRights + 1, 0, 70, 140, 210, 280)

        S4.Visible = (intRequierdRights >= 4)
        L4.Visible = (intRequierdRights >= 4)

        S3.Visible = (intRequierdRights >= 3)
        L3.Visible = (intRequierdRights >= 3)

        S2.Visible = (intRequierdRights >= 2)
        L2.Visible = (intRequierdRights >= 2)


        S1.Visible = (intRequierdRights >= 1)
        L1.Visible = (intRequierdRights >= 1)

        S0.Visible = (intRequierdRights >= 0)
        L0.Visible = (intRequierdRights >= 0)

        ' Calls the focus handler for the first root node as if focus had moved there, so the tree
        ' must already have at least one root node.
        tl_AfterFocusNode(Nothing, New NodeEventArgs(tlZugriffs.Nodes(0)))
    End Sub

    Private Sub uccL4_ValueChanged() Handles uccL4.ValueChanged
        If bolLoad = False Then
            If uccL4.ValueChecked = False Then
                If tlZugriffs.FocusedNode.Tag = "ADR_TAB_ADRESSE1" Then
                    uccL4.ValueChecked = True
                Else
                    uccS4.ValueChecked = False
                End If
            End If
            GenValue()
        End If
    End Sub

    Private Sub uccS4_ValueChanged() Handles uccS4.ValueChanged
        If bolLoad = False Then
            If uccS4.ValueChecked = True Then
                uccL4.ValueChecked = True
            End If
            GenValue()
        End If
    End Sub

    ''' <summary>
    ''' A cell edit is copied into the matching box, and then that box's handler is called directly.
    ''' This lets the pair rule and GenValue run on the node just as for a click on the box.
    ''' </summary>
    Private Sub tl_CellValueChanging(sender As Object, e As CellValueChangedEventArgs) Handles tlZugriffs.CellValueChanging
        Select Case e.Column.FieldName

            Case "L4"
                ' e.Value is the value being entered, so the box reflects the edit before GenValue
                ' rewrites the node.
                uccL4.ValueChecked = e.Value
                uccL4_ValueChanged()

            Case "S4"
                uccS4.ValueChecked = e.Value
                uccS4_ValueChanged()

            Case "L3"
                uccL3.ValueChecked = e.Value
                uccL3_ValueChanged()

            Case "S3"
                uccS3.ValueChecked = e.Value
                uccS3_ValueChanged()

            Case "L2"
                uccL2.ValueChecked = e.Value
                uccL2_ValueChanged()

            Case "S2"
                uccS2.ValueChecked = e.Value
                uccS2_ValueChanged()

            Case "L1"
                uccL1.ValueChecked = e.Value
                uccL1_ValueChanged()

            Case "S1"
                uccS1.ValueChecked = e.Value
                uccS1_ValueChanged()

            Case "L0"
                uccL0.ValueChecked = e.Value
                uccL0_ValueChanged()

            Case "S0"
                uccS0.ValueChecked = e.Value
                uccS0_ValueChanged()

        End Select
        ' Where a rule set the cell back (read on the address table), the edit is discarded.
        If CBool(tlZugriffs.FocusedNode.Item(e.Column.FieldName)) <> CBool(e.Value) Then tlZugriffs.HideEditor()
    End Sub

    ''' <summary>
    ''' Sets L on and S off for every level on every node.
    ''' </summary>
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles bbiAlleLesen.ItemClick
        WaitCursor.Show(Me)
        CheckAll(False, tlZugriffs.Nodes)
        WaitCursor.Close()
    End Sub

    ''' <summary>
    ''' Recurses into children before writing the node itself. It writes the columns directly, so
    ''' the checkbox controls and the pair-rule handlers are not involved.
    ''' </summary>
    Private Sub CheckAll(ByRef Value As Boolean, ByRef tln As TreeListNodes)
        For i As Integer = 0 To tln.Count - 1
            If tln(i).Nodes.Count <> 0 Then
                CheckAll(Value, tln(i).Nodes)
            End If

            ' Every L is set on regardless of Value, so the pairs still satisfy the rule that S
            ' requires L.
            tln(i).Item("L4") = True
            tln(i).Item("S4") = Value

            tln(i).Item("L3") = True
            tln(i).Item("S3") = Value

            tln(i).Item("L2") = True
            tln(i).Item("S2") = Value

            tln(i).Item("L1") = True
            tln(i).Item("S1") = Value

            tln(i).Item("L0") = True
            tln(i).Item("S0") = Value

            ' Builds the string in the same order as GenValue. True gives "1111111111" and False
            ' gives "1010101010".
            tln(i).Item("ACTUAL") = 1 & IIf(Value, 1, 0) & 1 & IIf(Value, 1, 0) & 1 & IIf(Value, 1, 0) & 1 & IIf(Value, 1, 0) & 1 & IIf(Value, 1, 0)
        Next
    End Sub

    ''' <summary>
    ''' Sets both L and S on for every level on every node.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles bbiAlleSchreiben.ItemClick
        WaitCursor.Show(Me)
        CheckAll(True, tlZugriffs.Nodes)
        WaitCursor.Close()
    End Sub
End Class
