' Shows an access-rights tree in which each node carries read and write flags for levels 0 to 4,
' loaded from and saved to the ACL_TREEVIEW table. Run builds the tree, fills every node's columns
' through the recursive RW, applies read-only mode and then shows the form modally. Each node
' stores its flags as a ten-digit string of 0 and 1 digits in "OLD" and "ACTUAL". Focusing a node
' copies "ACTUAL" into the ten checkboxes. Saving walks the tree again through SaveRW, sets bolOK
' so Run returns True, and closes the form.
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports MidetorBase
Imports CalneRio
Imports DorlaVex
Imports MidetorLocCore.C_Loc
Imports LanviVo.C_Position
Imports LanviVo.C_Rights

Partial Public Class F_ZugriffsRechteN
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Init"
    Public Function Run(bolReadOnly As Boolean) As Boolean
        Call LoadFormStrings(Me, True)
        Call New C_FormAction(Me).InitCustomActionMenu()

        Call LoadColString(lngModul, gc_str9, "")

        Call C_Main_TreeView.tv_Load(tlZugriffs)

        ' The CASE expressions turn every flag into exactly 1 or 0, so NULL or any other value
        ' reads as 0. This keeps the concatenated string in RW at ten digits.
        Call RW(tlZugriffs.Nodes, C_Data.Table("SELECT ID,TREEVIEW,(CASE WHEN LESEN_0 = 1 THEN 1 ELSE 0 END) AS LESEN_0,(CASE WHEN SCHREIBEN_0 = 1 THEN 1 ELSE 0 END) AS SCHREIBEN_0,(CASE WHEN LESEN_1 = 1 THEN 1 ELSE 0 END) AS LESEN_1,(CASE WHEN SCHREIBEN_1 = 1 THEN 1 ELSE 0 END) AS SCHREIBEN_1,(CASE WHEN LESEN_2 = 1 THEN 1 ELSE 0 END) AS LESEN_2,(CASE WHEN SCHREIBEN_2 = 1 THEN 1 ELSE 0 END) AS SCHREIBEN_2,(CASE WHEN LESEN_3 = 1 THEN 1 ELSE 0 END) AS LESEN_3,(CASE WHEN SCHREIBEN_3 = 1 THEN 1 ELSE 0 END) AS SCHREIBEN_3,(CASE WHEN LESEN_4 = 1 THEN 1 ELSE 0 END) AS LESEN_4,(CASE WHEN SCHREIBEN_4 = 1 THEN 1 ELSE 0 END) AS SCHREIBEN_4 FROM ACL_TREEVIEW"))

        ' bolOK stays False unless the save button runs, so closing the dialog any other way makes
        ' Run return False.
        bolOK = False

        ' Read-only mode disables all ten level checkboxes and the save button, but the tree can
        ' still be browsed.
        uccL4.Enabled = Not bolReadOnly
        uccS4.Enabled = Not bolReadOnly
        uccL3.Enabled = Not bolReadOnly
        uccS3.Enabled = Not bolReadOnly
        uccL2.Enabled = Not bolReadOnly
        uccS2.Enabled = Not bolReadOnly
        uccL1.Enabled = Not bolReadOnly
        uccS1.Enabled = Not bolReadOnly
        uccL0.Enabled = Not bolReadOnly
        uccS0.Enabled = Not bolReadOnly

        bbiSpeichern.Enabled = Not bolReadOnly

        'Fensterposition laden
        Call LoadFormDX(Me)

        ' ShowDialog blocks until the form closes, so Run reads bolOK only after the user has
        ' finished.
        ShowDialog()

        Run = bolOK
    End Function

    ''' <summary>
    ''' Matches each node's Tag against the TREEVIEW column, recursing into children before it sets
    ''' the node's own columns.
    ''' </summary>
    Private Sub RW(ByRef tln As TreeListNodes, ByRef dt As DataTable)
        For i = 0 To tln.Count - 1
            Dim strTreeView As String = CStr(tln.Item(i).Tag)

            Dim intID As Integer = 0
            Dim strWert As String = ""
            Dim rows = From myRow In dt Where CStr(myRow.Field(Of String)("TREEVIEW")) = strTreeView
            If rows.Any() Then
                ' When several rows share one TREEVIEW value, the first row is kept and the others
                ' are deleted in the database right away, while loading.
                If rows.Count > 1 Then
                    For j = 1 To rows.Count - 1
                        Call C_Data.ExecuteSQL("DELETE FROM ACL_TREEVIEW WHERE ID = " & rows(j)("ID"))
                    Next
                End If

                ' Digits follow the order L0,S0,L1,S1 and so on. Level n's read flag is at
                ' position 2n+1 and its write flag at 2n+2. For example, L4 is at 9 and S4 at 10.
                strWert = rows(0)("LESEN_0") & rows(0)("SCHREIBEN_0") & rows(0)("LESEN_1") & rows(0)("SCHREIBEN_1") &
                       rows(0)("LESEN_2") & rows(0)("SCHREIBEN_2") & rows(0)("LESEN_3") & rows(0)("SCHREIBEN_3") & rows(0)("LESEN_4") & rows(0)("SCHREIBEN_4")

                ' A null ID leaves intID at 0. SaveRW treats 0 as a missing row and issues an
                ' INSERT.
                If Not IsDBNull(rows(0)("ID")) Then
                    intID = rows(0)("ID")
                End If
            Else
                'F7 Zugriff immer SPERRE
                If strTreeView = "LOSVORGABE" Then
                    strWert = "0000000000"
                Else
                    strWert = "1010101010"
                End If
            End If

            ' A nonzero child count is treated as True here.
            If tln.Item(i).Nodes.Count Then
                Call RW(tln.Item(i).Nodes, dt)
            End If

            tln.Item(i)("ID") = intID
            tln.Item(i)("OLD") = strWert
            tln.Item(i)("ACTUAL") = strWert
            ' The one-character string is compared with the number 1. For "1010101010", position 9
            ' gives L4 = True and position 10 gives S4 = False.
            tln.Item(i)("L4") = (Mid(strWert, 9, 1) = 1)
            tln.Item(i)("S4") = (Mid(strWert, 10, 1) = 1)
            tln.Item(i)("L3") = (Mid(strWert, 7, 1) = 1)
            tln.Item(i)("S3") = (Mid(strWert, 8, 1) = 1)
            tln.Item(i)("L2") = (Mid(strWert, 5, 1) = 1)
            tln.Item(i)("S2") = (Mid(strWert, 6, 1) = 1)
            tln.Item(i)("L1") = (Mid(strWert, 3, 1) = 1)
            tln.Item(i)("S1") = (Mid(strWert, 4, 1) = 1)
            tln.Item(i)("L0") = (Mid(strWert, 1, 1) = 1)
            tln.Item(i)("S0") = (Mid(strWert, 2, 1) = 1)
        Next
    End Sub
#End Region

#Region "Speichern"
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As EventArgs) Handles bbiSpeichern.ItemClick
        ' bolOK is set before the writes, so Run reports True even if the save is cut short.
        bolOK = True

        Call SaveRW(tlZugriffs.Nodes)

        ' Both calls follow SaveRW, so they run only after every node's row has been written.
        Call IsNodeReadOnly("")
        Call IsNodeVisible("")

        Close()
    End Sub

    Private Sub bbiClose_Click(sender As Object, e As EventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub
#End Region

#Region "TreeListOperation"
    ''' <summary>
    ''' bolLoad is True only while the checkboxes are being filled from the focused node's "ACTUAL"
    ''' string.
    ''' </summary>
    Private Sub tl_AfterFocusNode(sender As Object, e As NodeEventArgs) Handles tlZugriffs.AfterFocusNode
        bolLoad = True

        uccL4.ValueChecked = (Mid(CStr(e.Node.Item("ACTUAL")), 9, 1) = 1)
        uccS4.ValueChecked = (Mid(CStr(e.Node.Item("ACTUAL")), 10, 1) = 1)
        uccL3.ValueChecked = (Mid(CStr(e.Node.Item("ACTUAL")), 7, 1) = 1)
        uccS3.ValueChecked = (Mid(CStr(e.Node.Item("ACTUAL")), 8, 1) = 1)
        uccL2.ValueChecked = (Mid(CStr(e.Node.Item("ACTUAL")), 5, 1) = 1)
        uccS2.ValueChecked = (Mid(CStr(e.Node.Item("ACTUAL")), 6, 1) = 1)
        uccL1.ValueChecked = (Mid(CStr(e.Node.Item("ACTUAL")), 3, 1) = 1)
        uccS1.ValueChecked = (Mid(CStr(e.Node.Item("ACTUAL")), 4, 1) = 1)
        uccL0.ValueChecked = (Mid(CStr(e.Node.Item("ACTUAL")), 1, 1) = 1)
        uccS0.ValueChecked = (Mid(CStr(e.Node.Item("ACTUAL")), 2, 1) = 1)

        bolLoad = False
    End Sub

    Private Sub tl_NodeCellStyle(sender As Object, e As GetCustomNodeCellStyleEventArgs) Handles tlZugriffs.NodeCellStyle
        ' Nodes with children are drawn bold and leaves are drawn regular.
        e.Appearance.FontStyleDelta = IIf(e.Node.HasChildren, FontStyle.Bold, FontStyle.Regular)
    End Sub
#End Region

#Region "Datenbank speichern"
    ''' <summary>
    ''' Visits nodes in the same recursive order as RW and writes every node whether or not "ACTUAL"
    ''' differs from "OLD". A node with ID 0 and an empty Tag produces no SQL. Each digit maps to 1
    ''' if it equals 1, otherwise 0. For example, s = "1100000000" stores LESEN_0 = 1, SCHREIBEN_0 =
    ''' 1 and all other flags as 0.
    ''' </summary>
    Private Sub SaveRW(ByRef tln As TreeListNodes)
        Dim strSQL As String

        For i = 0 To tln.Count - 1
            strSQL = ""

            Dim s = CStr(tln.Item(i)("ACTUAL"))
            If tln.Item(i)("ID") = 0 Then
                If tln.Item(i).Tag <> "" Then
                    ' The Tag goes in as a string literal, with single quotes doubled so that a
                    ' quote in the name does not end the literal.
                    strSQL = String.Format("INSERT INTO ACL_TREEVIEW (TREEVIEW,LESEN_0,SCHREIBEN_0,LESEN_1,SCHREIBEN_1,LESEN_2,SCHREIBEN_2,LESEN_3,SCHREIBEN_3,LESEN_4,SCHREIBEN_4) " & _
                                           " VALUES ('{0}',{1},{2},{3},{4},{5},{6},{7},{8},{9},{10})", _
                                               Replace(CStr(tln.Item(i).Tag), "'", "''"), _
                                               IIf(Mid(s, 1, 1) = 1, 1, 0), IIf(Mid(s, 2, 1) = 1, 1, 0), _
                                               IIf(Mid(s, 3, 1) = 1, 1, 0), IIf(Mid(s, 4, 1) = 1, 1, 0), _
                                               IIf(Mid(s, 5, 1) = 1, 1, 0), IIf(Mid(s, 6, 1) = 1, 1, 0), _
                                               IIf(Mid(s, 7, 1) = 1, 1, 0), IIf(Mid(s, 8, 1) = 1, 1, 0), _
                                               IIf(Mid(s, 9, 1) = 1, 1, 0), IIf(Mid(s, 10, 1) = 1, 1, 0))
                End If
            Else
                ' {0} is the row ID and {1} to {10} are the ten flags, in the same order as in the
                ' INSERT.
                strSQL = String.Format("UPDATE ACL_TREEVIEW SET " & _
                                            "LESEN_0 = {1},SCHREIBEN_0 = {2},LESEN_1 = {3},SCHREIBEN_1 = {4},LESEN_2 = {5},SCHREIBEN_2 = {6}," & _
                                            "LESEN_3 = {7},SCHREIBEN_3 = {8},LESEN_4 = {9},SCHREIBEN_4 = {10} WHERE ID = {0}", _
                                            tln.Item(i)("ID"), _
                                            IIf(Mid(s, 1, 1) = 1, 1, 0), IIf(Mid(s, 2, 1) = 1, 1, 0), _
                                            IIf(Mid(s, 3, 1) = 1, 1, 0), IIf(Mid(s, 4, 1) = 1, 1, 0), _
                                            IIf(Mid(s, 5, 1) = 1, 1, 0), IIf(Mid(s, 6, 1) = 1, 1, 0), _
                                            IIf(Mid(s, 7, 1) = 1, 1, 0), IIf(Mid(s, 8, 1) = 1, 1, 0), _
                                            IIf(Mid(s, 9, 1) = 1, 1, 0), IIf(Mid(s, 10, 1) = 1, 1, 0))
            End If

            If strSQL <> "" Then
                Call C_Data.ExecuteSQL(strSQL)
            End If

            ' Children are saved after their parent, the reverse of RW, where children are filled
            ' first.
            If tln.Item(i).Nodes.Count Then
                Call SaveRW(tln.Item(i).Nodes)
            End If
        Next
    End Sub
#End Region

#Region "Ribbon"
    Private Sub bbiAlleGruppeErweitern_ItemClick(sender As Object, e As EventArgs) Handles bbiAlleGruppeErweitern.ItemClick
        tlZugriffs.ExpandAll()
    End Sub

    Private Sub bbiAlleGruppeReduzieren_ItemClick(sender As Object, e As EventArgs) Handles bbiAlleGruppeReduzieren.ItemClick
        tlZugriffs.CollapseAll()
    End Sub

    ''' <summary>
    ''' Does nothing when no node is focused or the focused node has no children.
    ''' </summary>
    Private Sub bbiAusgewahlteGruppeErweitern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAusgewahlteGruppeErweitern.ItemClick
        Dim tln = tlZugriffs.FocusedNode

        If tln Is Nothing OrElse tln.Nodes.Count = 0 Then Exit Sub

        tln.ExpandAll()
    End Sub

    ''' <summary>
    ''' Follows the same guard as the expand handler but collapses the focused node's subtree.
    ''' </summary>
    Private Sub bbiAusgewahlteGruppeReduzieren_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAusgewahlteGruppeReduzieren.ItemClick
        Dim tln = tlZugriffs.FocusedNode
        If tln Is Nothing OrElse tln.Nodes.Count = 0 Then Exit Sub
        tln.CollapseAll()
    End Sub
#End Region

End Class
