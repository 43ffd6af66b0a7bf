' Written for the build from the callers in the other pieces and in F_Main_Ribb: the members no piece holds.
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports CalneRio

Partial Public Class C_Main_TreeView

    ''' <summary>
    ''' A tree list for one navigation group: one column with the node text, no headers, not editable.
    ''' </summary>
    Private Shared Function CreateNewTl() As TreeList
        Dim tl As New TreeList
        Dim col = tl.Columns.Add()
        col.Caption = "Menu"
        col.VisibleIndex = 0
        col.OptionsColumn.AllowEdit = False
        tl.OptionsView.ShowColumns = False
        tl.OptionsView.ShowIndicator = False
        tl.OptionsView.ShowHorzLines = False
        tl.OptionsView.ShowVertLines = False
        tl.OptionsBehavior.Editable = False
        Return tl
    End Function

    ''' <summary>
    ''' Appends the custom menu entries of a group (CUSTOM_MENU rows with a NODE_TAG) at the root of the tree.
    ''' </summary>
    Private Shared Sub AddCustomNodes(ByVal pGroupTag As String, ByVal tl As TreeList)
        AddCustomNodes2(pGroupTag, tl, Nothing)
    End Sub

    ''' <summary>
    ''' Appends the custom menu entries of a group below pParent: the group's top entries (IS_ROOT or no
    ''' ID_PARENT), each with its sub entries (ID_PARENT) below it. Text is TEXT, Tag is NODE_TAG.
    ''' </summary>
    Private Shared Sub AddCustomNodes2(ByVal pGroupTag As String, ByVal tl As TreeList, ByVal pParent As TreeListNode)
        Dim dt As DataTable = DorlaVex.C_Data.Table("SELECT ID, ID_PARENT, TEXT, NODE_TAG FROM CUSTOM_MENU WHERE GROUP_TAG = @GROUP_TAG AND NODE_TAG IS NOT NULL ORDER BY ID",
                                                    {DorlaVex.C_Data.ParBindNVarCh("GROUP_TAG", 100, pGroupTag)})
        AddCustomChildren(dt, Nothing, tl, pParent)
    End Sub

    Private Shared Sub AddCustomChildren(ByVal dt As DataTable, ByVal pIdParent As Object, ByVal tl As TreeList, ByVal pParent As TreeListNode)
        For Each row As DataRow In dt.Rows
            Dim isTop As Boolean = IsDBNull(row("ID_PARENT")) OrElse dt.Select("ID = " & CInt(row("ID_PARENT"))).Length = 0
            If (pIdParent Is Nothing AndAlso isTop) OrElse (pIdParent IsNot Nothing AndAlso Not IsDBNull(row("ID_PARENT")) AndAlso CInt(row("ID_PARENT")) = CInt(pIdParent)) Then
                Dim node As TreeListNode = tl.AppendNode(New Object() {row("TEXT").ToString}, pParent)
                node.Tag = row("NODE_TAG").ToString
                node.HasChildren = dt.Select("ID_PARENT = " & CInt(row("ID"))).Length > 0
                AddCustomChildren(dt, row("ID"), tl, node)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Reads the address categories (T_KAT_ADRESS) that the ADR_, RECHFA_, ANGEBOTFA_ and HOLZVERTRAGE_ nodes name by their TYP.
    ''' </summary>
    Private Sub LoadAdrKategoryTypes()
        lKategoryType.Clear()
        Dim dt As DataTable = DorlaVex.C_Data.Table("SELECT ID FROM T_KAT_ADRESS ORDER BY ID")
        For Each row As DataRow In dt.Rows
            lKategoryType.Add(New KategoryAddress(CInt(row("ID"))))
        Next
    End Sub

    ''' <summary>
    ''' The address category of a node whose key is a prefix and a category TYP (e.g. "RECHFA_KAUF");
    ''' an empty category (IsEmpty) when the key names none.
    ''' </summary>
    Public Function tvNode_AdrKategoryType(ByVal pNodeKey As String) As KategoryAddress
        If lKategoryType.Count = 0 Then LoadAdrKategoryTypes()
        Dim iSep As Integer = InStr(pNodeKey, "_")
        If iSep > 0 Then
            Dim typ As String = Mid(pNodeKey, iSep + 1)
            For Each k In lKategoryType
                If k.KatType = typ Then Return k
            Next
        End If
        Return New KategoryAddress()
    End Function

    ''' <summary>
    ''' The kind of a node: "LV" a list of records (the list generators know the node, or a custom node with
    ''' SQL_COMMAND), "CUSTOM_LV" a list the main window fills itself, "COCKPIT" the cockpit, "DBL" a node
    ''' opened by double click (tvNode_DoubleClick, a custom node's COMMAND), "" a group or an empty key.
    ''' </summary>
    Public Shared Function tvNode_TypLV(ByVal pNodeKey As String) As String
        If pNodeKey Is Nothing OrElse pNodeKey = "" OrElse pNodeKey = "WFP" OrElse pNodeKey.StartsWith("GR_") Then Return ""
        If pNodeKey = "COCKPIT" OrElse pNodeKey.StartsWith("COCKPIT_") Then Return "COCKPIT"
        If pNodeKey = "MITARBEIT_UBERSICHT" Then Return "CUSTOM_LV"
        If pNodeKey.StartsWith("CN") Then
            Dim dt As DataTable = DorlaVex.C_Data.Table("SELECT SQL_COMMAND, COMMAND FROM CUSTOM_MENU WHERE NODE_TAG = @NODE_TAG",
                                                        {DorlaVex.C_Data.ParBindNVarCh("NODE_TAG", 100, pNodeKey)})
            If dt.Rows.Count = 0 Then Return ""
            If dt.Rows(0)("SQL_COMMAND").ToString.Trim <> "" Then Return "LV"
            If dt.Rows(0)("COMMAND").ToString.Trim <> "" Then Return "DBL"
            Return ""
        End If
        If MidetorNGgen.C_Gen.TypGen(pNodeKey) <> "" Then Return "LV"
        Return "DBL"
    End Function

End Class
