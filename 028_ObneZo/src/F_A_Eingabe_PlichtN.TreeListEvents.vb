' Keeps the three per-field checkboxes Eingabe, Plicht and Mobile of a tree list consistent while
' the user edits them, and offers ribbon commands that set them for a whole group at once. Cell
' edits pass through CellValueChanging, which ties the flags on the same node together. The draw,
' edit and style handlers hide the checkboxes on parent nodes and make those nodes bold. The bulk
' commands start from a focused leaf, climb to its parent and let CheckAll recurse through that
' parent's subtree.
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraEditors.Repository

Partial Public Class F_A_Eingabe_PlichtN
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub tlEingabe_CellValueChanging(sender As Object, e As DevExpress.XtraTreeList.CellValueChangedEventArgs) Handles tlEingabe.CellValueChanging
        Const pSubName As String = "tlEingabe_CellValueChanging"

        ' Commits the incoming value to the focused cell at once, cast to Boolean, before the
        ' dependent flags on the same node are adjusted.
        tlEingabe.SetFocusedValue(CBool(e.Value))
        ' Ticking Plicht or Mobile forces Eingabe on the same node to True.
        If e.Column.Name = "tlcPlicht" And e.Value = True Then e.Node("Eingabe") = True
        If e.Column.Name = "tlcMobile" And e.Value = True Then e.Node("Eingabe") = True

        Dim pMitPlicht As Boolean = False
        ' pMitPlicht marks fields whose Eingabe and Plicht move together. Only level-4 nodes
        ' qualify whose grandparent is tagged "HAB" and whose own Tag is one of the five listed
        ' names. For example, a level-4 node tagged "ucdHab" under a HAB grandparent gets True,
        ' while the same tag at level 3 stays False.
        If e.Node.Level = 4 Then
            If e.Node.ParentNode.ParentNode.Tag = "HAB" Then
                Dim pHDtFldName As Object = e.Node.Tag
                If pHDtFldName = "uctName" OrElse pHDtFldName = "uctNummerPol" OrElse pHDtFldName = "ucdHab" OrElse pHDtFldName = "uchACL" OrElse pHDtFldName = "ucdLos" Then pMitPlicht = True
            End If
        End If
        ' Clearing Eingabe clears Plicht and Mobile, so a node never stays Plicht or Mobile
        ' without Eingabe.
        If e.Column.Name = "tlcEingabe" And e.Value = False Then
            e.Node("Plicht") = False
            e.Node("Mobile") = False
        End If
        ' For the coupled fields only, clearing Plicht also clears Eingabe, and setting Eingabe
        ' below also sets Plicht. On other nodes Plicht stays independent.
        If e.Column.Name = "tlcPlicht" And e.Value = False Then
            If pMitPlicht Then e.Node("Eingabe") = False
        End If

        If e.Column.Name = "tlcEingabe" And e.Value = True Then
            If pMitPlicht Then e.Node("Plicht") = True
        End If
    End Sub

    ''' <summary>
    ''' Empty; all flag rules run in the CellValueChanging handler.
    ''' </summary>
    Private Sub tlEingabe_CellValueChanged(sender As Object, e As DevExpress.XtraTreeList.CellValueChangedEventArgs) Handles tlEingabe.CellValueChanged
        Const pSubName As String = "tlEingabe_CellValueChanged"


    End Sub

    Private Sub tlEingabe_CustomDrawNodeCell(sender As Object, e As DevExpress.XtraTreeList.CustomDrawNodeCellEventArgs) Handles tlEingabe.CustomDrawNodeCell
        Const pSubName As String = "tlEingabe_CustomDrawNodeCell"

        ' Marks Boolean cells of parent nodes as handled, so no checkbox is painted on group rows.
        If e.CellValue.GetType.Name = "Boolean" And e.Node.HasChildren Then e.Handled = True
    End Sub

    Private Sub tlEingabe_CustomNodeCellEdit(sender As Object, e As DevExpress.XtraTreeList.GetCustomNodeCellEditEventArgs) Handles tlEingabe.CustomNodeCellEdit
        Const pSubName As String = "tlEingabe_CustomNodeCellEdit"

        ' Parent nodes get a plain RepositoryItem instead of the column's checkbox editor for the
        ' three flag columns.
        If (e.Column.FieldName = "Eingabe" Or e.Column.FieldName = "Plicht" Or e.Column.FieldName = "Mobile") And e.Node.HasChildren Then
            Dim pRepos As RepositoryItem = New RepositoryItem

            e.RepositoryItem = pRepos
        End If
    End Sub

    ''' <summary>
    ''' Bold and regular variants of the current appearance font, cached across NodeCellStyle calls.
    ''' </summary>
    Private mFontFett As Font
    Private mFontNormal As Font

    Private Sub tlEingabe_NodeCellStyle(sender As Object, e As DevExpress.XtraTreeList.GetCustomNodeCellStyleEventArgs) Handles tlEingabe.NodeCellStyle
        Const pSubName As String = "tlEingabe_NodeCellStyle"

        ' The fonts are rebuilt only on first use or when the font name or size changes, so a new
        ' Font is not created for every cell. Parent nodes get bold, leaves regular.
        If mFontNormal Is Nothing OrElse e.Appearance.Font.Name <> mFontNormal.Name OrElse e.Appearance.Font.Size <> mFontNormal.Size Then
            mFontFett = New Font(e.Appearance.Font, FontStyle.Bold)
            mFontNormal = New Font(e.Appearance.Font, FontStyle.Regular)
        End If
        e.Appearance.Font = If(e.Node.HasChildren, mFontFett, mFontNormal)
    End Sub

    Private Sub bbiAlleEingabe_ItemClick(sender As Object, e As EventArgs) Handles bbiAlleEingabe.ItemClick
        Const pSubName As String = "bbiAlleEingabe_ItemClick"

        Dim pGruppenNode As TreeListNode = tlEingabe.FocusedNode
        If pGruppenNode Is Nothing Then Exit Sub

        Dim pTLNAufNodeNode As TreeListNode
        ' Requires a focused leaf; the target is its parent group. A focused node with children
        ' shows FE-G1-06 with the button caption and aborts. For example, focusing any field under
        ' group G makes CheckAll walk all of G's descendants.
        If tlEingabe.FocusedNode.Nodes.Count = 0 Then
            pTLNAufNodeNode = pGruppenNode.ParentNode
        Else
            LanviVo.C_MssgBox.Meldung("FE-G1-06{" + bbiAlleEingabe.Caption + "}", LanviVo.ucMssgBoxTyp.Critical, "", "")

            Exit Sub
        End If

        ValvaLia.WaitCursor.Show(Me)

        ' With pValue False, every node under the group gets Eingabe True and Plicht False.
        Dim pValue As Boolean = False
        CheckAll(pValue, pTLNAufNodeNode.Nodes)

        ValvaLia.WaitCursor.Close()

        ' Scrolls the group into view, then confirms with IN-GL-32.
        tlEingabe.MakeNodeVisible(pTLNAufNodeNode)
        LanviVo.C_MssgBox.Meldung("IN-GL-32", LanviVo.ucMssgBoxTyp.Information, "", "")
    End Sub

    ''' <summary>
    ''' Depth-first: each child subtree is processed before its node, so nodes at every depth
    ''' receive Eingabe True and Plicht set to pValue.
    ''' </summary>
    Private Sub CheckAll(ByRef pValue As Boolean, ByRef pTLNbyRef As TreeListNodes)
        Const pSubName As String = "CheckAll"

        For pI As Integer = 0 To pTLNbyRef.Count - 1
            If pTLNbyRef(pI).Nodes.Count <> 0 Then
                CheckAll(pValue, pTLNbyRef(pI).Nodes)
            End If
            pTLNbyRef(pI)("Eingabe") = True
            pTLNbyRef(pI)("Plicht") = pValue
        Next
    End Sub
    Private Sub bbiAllePlicht_ItemClick(sender As Object, e As EventArgs) Handles bbiAllePlicht.ItemClick
        Const pSubName As String = "bbiAllePlicht_ItemClick"

        Dim pGruppenNode As TreeListNode = tlEingabe.FocusedNode
        If pGruppenNode Is Nothing Then Exit Sub

        Dim pTLNAufNodeNode As TreeListNode
        If pGruppenNode.Nodes.Count = 0 Then
            pTLNAufNodeNode = pGruppenNode.ParentNode
        Else
            LanviVo.C_MssgBox.Meldung("FE-G1-06{" + bbiAllePlicht.Caption + "}", LanviVo.ucMssgBoxTyp.Critical, "", "")

            Exit Sub
        End If

        ValvaLia.WaitCursor.Show(Me)

        ' Same as the Eingabe command, but Plicht is set to True on every node of the group.
        Dim pValue As Boolean = True
        CheckAll(pValue, pTLNAufNodeNode.Nodes)

        ValvaLia.WaitCursor.Close()

        tlEingabe.MakeNodeVisible(pTLNAufNodeNode)
        LanviVo.C_MssgBox.Meldung("IN-GL-32", LanviVo.ucMssgBoxTyp.Information, "", "")
    End Sub

    Private Sub bbiAusgewahlteGruppeErweitern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAusgewahlteGruppeErweitern.ItemClick
        Const pSubName As String = "bbiAusgewahlteGruppeErweitern_ItemClick"

        Dim pGruppenNode As TreeListNode = tlEingabe.FocusedNode
        ' Only a focused node with children is expanded; ExpandAll also opens every nested
        ' subgroup.
        If pGruppenNode Is Nothing OrElse pGruppenNode.Nodes.Count = 0 Then Exit Sub

        pGruppenNode.ExpandAll()
    End Sub

    Private Sub bbiAusgewahlteGruppeReduzieren_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAusgewahlteGruppeReduzieren.ItemClick
        Const pSubName As String = "bbiAusgewahlteGruppeReduzieren_ItemClick"

        Dim pGruppenNode As TreeListNode = tlEingabe.FocusedNode
        ' A leaf or no focus does nothing; CollapseAll closes the group and all its nested
        ' subgroups.
        If pGruppenNode Is Nothing OrElse pGruppenNode.Nodes.Count = 0 Then Exit Sub

        pGruppenNode.CollapseAll()
    End Sub
End Class
