' Fills the tlQuasator tree with T_QUASATOR locations for the current owner or owner group and the
' current FBW_KOPF, and switches the map image button. The rows come from a query joined with
' FBW_BESTANDESBESCHREIBUNG and are kept in dtQuasator; they are then grouped by W1, W2 and W3
' into nested node levels, with leaves showing NAME. setNodeTag attaches to each node the
' comma-joined IDs of every row under it, together with a level number. RefreshMapImage enables
' bbiMapImage only when a FBW_KOPF_KARTE row exists for the given location and IdFBW_Kopf.
Partial Public Class F_FBW_Betriebswerk
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Single-owner loader that runs one query for IdAdrWaldbesitzer and builds the same four-level
    ''' tree as LoadQuasatorTreeview.
    ''' </summary>
    Private Sub LoadQuasatorTreeview_Old()
        Dim sSql As String = ""
        ' Prefixing each ID with "0" still yields the same number, e.g. IdFBW_Kopf 42 gives
        ' "=042", which SQL reads as 42. The LEN(WO1) sort puts shorter codes first, so "9" comes
        ' before "10".
        sSql = " SELECT T_QUASATOR.ID, ADR.KURZBEZEICHNUNG  " _
            & ",ISNULL(T_QUASATOR.WO1_LANG,T_QUASATOR.WO1) W1 " _
            & " ,ISNULL(T_QUASATOR.WO2_LANG,T_QUASATOR.WO2) W2 " _
            & " ,ISNULL(T_QUASATOR.WO3_LANG,T_QUASATOR.WO3) W3 " _
            & " ,ISNULL(' (' + T_QUASATOR.WO_KURZ + ')','') NAME" _
            & " FROM T_QUASATOR  " _
            & " LEFT JOIN ADR ON ADR.ID = T_QUASATOR.ID_ADR_WB " _
            & " INNER JOIN FBW_BESTANDESBESCHREIBUNG  ON FBW_BESTANDESBESCHREIBUNG.ID_T_QUASATOR = T_QUASATOR.ID " _
            & " WHERE ISNULL(T_QUASATOR.UNZULASSIG,0) =0 AND T_QUASATOR.ID_ADR_WB = 0" & IdAdrWaldbesitzer _
            & " AND FBW_BESTANDESBESCHREIBUNG.ID_FBW_KOPF =0" & IdFBW_Kopf _
            & " " & MidetorNGgen.C_Selection.ACL("T_QUASATOR", LanviVo.C_SharedData.ID_ACL) _
            & " ORDER BY   " _
            & " LEN(T_QUASATOR.WO1), T_QUASATOR.WO1 ,ISNULL(T_QUASATOR.WO1_LANG,T_QUASATOR.WO1) ,ISNULL(T_QUASATOR.WO2_LANG,T_QUASATOR.WO2) ,ISNULL(T_QUASATOR.WO3_LANG,T_QUASATOR.WO3) "

        dtQuasator = DorlaVex.C_Data.Table(sSql)
        ' On an empty result this returns before the tree is cleared, so the previous nodes stay
        ' visible.
        If dtQuasator.Rows.Count = 0 Then Exit Sub

        tlQuasator.BeginUpdate()
        tlQuasator.Columns.Clear()

        Dim col As DevExpress.XtraTreeList.Columns.TreeListColumn
        col = tlQuasator.Columns.Add()
        col.Caption = ColString("950")
        col.VisibleIndex = 0
        ' The single column is as wide as the tree list itself.
        col.Width = tlQuasator.Width
        tlQuasator.EndUpdate()

        ' Nodes are added in unbound mode, so all AppendNode calls must stay between
        ' BeginUnboundLoad and EndUnboundLoad.
        tlQuasator.BeginUnboundLoad()
        tlQuasator.Nodes.Clear()

        Dim rootNode As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing
        Dim node1 As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing
        Dim node2 As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing
        Dim node3 As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing
        Dim node4 As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing

        ' LINQ grouping keeps the order in which keys first appear, so the W1 groups follow the
        ' SQL ORDER BY.
        Dim groups = From d In dtQuasator
                           Group By vW1 = d.Field(Of String)("W1")
                           Into dataList = Group, Count()
                           Select WO1 = vW1, Data = dataList.ToList()
        Dim newDatasource = groups.ToList()

        Dim vWO1 As String = ""
        Dim vWO2 As String = ""
        Dim vWO3 As String = ""

        ' The top node takes its caption from the first row's KURZBEZEICHNUNG and is given no
        ' setNodeTag value, unlike every node below it.
        node1 = tlQuasator.AppendNode(New Object() {dtQuasator.Rows(0)("KURZBEZEICHNUNG").ToString}, rootNode, CheckState.Unchecked)

        For i = 0 To newDatasource.Count - 1
            vWO1 = ""
            vWO2 = ""
            vWO3 = ""

            vWO1 = newDatasource(i).WO1
            ' The tag of a W1 node holds the IDs of all rows in that W1 group.
            node2 = tlQuasator.AppendNode(New Object() {vWO1}, node1, setNodeTag(0, 1, newDatasource(i).Data))

            Dim groupOerter = From d In newDatasource(i).Data
                              Group By vW2 = d.Field(Of String)("W2")
                              Into dataList = Group, Count()
                              Select WO2 = vW2, Data = dataList.ToList()
            Dim newDatasourceOerter = groupOerter.ToList()

            For j = 0 To newDatasourceOerter.Count - 1
                vWO2 = newDatasourceOerter(j).WO2
                ' Trim turns Nothing into "", so rows with an empty or null W2 get no W2 node
                ' here.
                If Trim(vWO2) = "" Then Continue For

                node3 = tlQuasator.AppendNode(New Object() {vWO2}, node2, setNodeTag(0, 2, newDatasourceOerter(j).Data))

                Dim groupAbteilungen = From d In newDatasourceOerter(j).Data
                              Group By vW3 = d.Field(Of String)("W3")
                              Into dataList = Group, Count()
                              Select WO3 = vW3, Data = dataList.ToList()
                Dim newDatasourceAbteilungen = groupAbteilungen.ToList()
                For k = 0 To newDatasourceAbteilungen.Count - 1
                    vWO3 = newDatasourceAbteilungen(k).WO3
                    If Trim(vWO3) = "" Then Continue For

                    node4 = tlQuasator.AppendNode(New Object() {vWO3}, node3, setNodeTag(0, 3, newDatasourceAbteilungen(k).Data))
                    ' Each row of the W3 group becomes its own leaf, tagged with just its own ID
                    ' because the row list passed in is empty.
                    For l = 0 To newDatasourceAbteilungen(k).Data.Count - 1
                        tlQuasator.AppendNode(New Object() {newDatasourceAbteilungen(k).Data(l)("NAME")}, node4, setNodeTag(newDatasourceAbteilungen(k).Data(l)("ID"), 3, New List(Of DataRow)))
                    Next
                Next

                ' When no W3 node was created, one leaf from the group's first row is added, and
                ' its tag still carries every ID of the W2 group.
                If node3.HasChildren Then
                Else
                    tlQuasator.AppendNode(New Object() {newDatasourceOerter(j).Data(0)("NAME")}, node3, setNodeTag(newDatasourceOerter(j).Data(0)("ID"), 2, newDatasourceOerter(j).Data))
                End If

            Next

            ' The same fallback applies one level up: a W1 group with no usable W2 values gets a
            ' single leaf from its first row.
            If node2.HasChildren Then
            Else
                tlQuasator.AppendNode(New Object() {newDatasource(i).Data(0)("NAME")}, node2, setNodeTag(newDatasource(i).Data(0)("ID"), 1, newDatasource(i).Data))
            End If
        Next

        tlQuasator.EndUnboundLoad()
        ' Only the first level below the owner node is expanded.
        tlQuasator.ExpandToLevel(0)

    End Sub

    ''' <summary>
    ''' Builds one top-level node per owner: all owners linked to IdAdrWBFBG, or only
    ''' IdAdrWaldbesitzer when no group is set.
    ''' </summary>
    Private Sub LoadQuasatorTreeview()

        Dim dtAdr As DataTable = Nothing
        If IdAdrWBFBG <> 0 Then
            dtAdr = DorlaVex.C_Data.Table("SELECT ADR_WB.ID_ADR FROM ADR_WB " _
                                             & " INNER JOIN ADR ON ADR.ID = ADR_WB.ID_ADR  " _
                                             & " WHERE ADR_WB.ID_ADR_WBFBG =0" & IdAdrWBFBG)
        Else
            ' Returns a one-row table, so the loop below runs the same way for a single owner.
            dtAdr = DorlaVex.C_Data.Table("SELECT " & IdAdrWaldbesitzer & " ID_ADR ")
        End If
        ' With no owner the tree stays untouched; with owners but no matching rows the tree ends
        ' up cleared and empty.
        If dtAdr.Rows.Count = 0 Then Exit Sub

        tlQuasator.BeginUpdate()
        tlQuasator.Columns.Clear()

        Dim col As DevExpress.XtraTreeList.Columns.TreeListColumn
        col = tlQuasator.Columns.Add()
        col.Caption = ColString("950")
        col.VisibleIndex = 0
        col.Width = tlQuasator.Width
        tlQuasator.EndUpdate()

        tlQuasator.BeginUnboundLoad()
        tlQuasator.Nodes.Clear()

        Dim rootNode As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing
        Dim node1 As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing
        Dim node2 As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing
        Dim node3 As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing
        Dim node4 As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing
        ' dtQuasator is reset here and then collects the rows of every owner through Merge.
        dtQuasator = New DataTable

        ' {0} is filled with each owner's ID through String.Format in the loop.
        Dim sSqlTemplate As String = " SELECT T_QUASATOR.ID, T_QUASATOR.ID_ADR_WB, " _
            & " ADR.KURZBEZEICHNUNG  " _
            & ",ISNULL(T_QUASATOR.WO1_LANG,T_QUASATOR.WO1) W1 " _
            & " ,ISNULL(T_QUASATOR.WO2_LANG,T_QUASATOR.WO2) W2 " _
            & " ,ISNULL(T_QUASATOR.WO3_LANG,T_QUASATOR.WO3) W3 " _
            & " ,ISNULL(' (' + T_QUASATOR.WO_KURZ + ')','') NAME" _
            & " FROM T_QUASATOR  " _
            & " LEFT JOIN ADR ON ADR.ID = T_QUASATOR.ID_ADR_WB " _
            & " INNER JOIN FBW_BESTANDESBESCHREIBUNG  ON FBW_BESTANDESBESCHREIBUNG.ID_T_QUASATOR = T_QUASATOR.ID " _
            & " WHERE ISNULL(T_QUASATOR.UNZULASSIG,0) =0 AND T_QUASATOR.ID_ADR_WB = {0}" _
            & " AND FBW_BESTANDESBESCHREIBUNG.ID_FBW_KOPF =0" & IdFBW_Kopf _
            & " " & MidetorNGgen.C_Selection.ACL("T_QUASATOR", LanviVo.C_SharedData.ID_ACL) _
            & " ORDER BY   " _
            & " LEN(T_QUASATOR.WO1), T_QUASATOR.WO1 ,ISNULL(T_QUASATOR.WO1_LANG,T_QUASATOR.WO1) ,ISNULL(T_QUASATOR.WO2_LANG,T_QUASATOR.WO2) ,ISNULL(T_QUASATOR.WO3_LANG,T_QUASATOR.WO3) "

        ' Owners with no matching rows are skipped, so they produce no top-level node.
        For i = 0 To dtAdr.Rows.Count - 1
            Dim IdAdr As Integer = dtAdr.Rows(i)("ID_ADR")
            Dim dtW As DataTable = DorlaVex.C_Data.Table(String.Format(sSqlTemplate, IdAdr))
            If dtW.Rows.Count = 0 Then Continue For

            dtQuasator.Merge(dtW)

            Dim groups = From d In dtW
                                 Group By vW1 = d.Field(Of String)("W1")
                                 Into dataList = Group, Count()
                                 Select WO1 = vW1, Data = dataList.ToList()
            Dim newDatasource = groups.ToList()

            Dim vWO1 As String = ""
            Dim vWO2 As String = ""
            Dim vWO3 As String = ""

            ' Each owner gets its own top node, captioned with the KURZBEZEICHNUNG of its first
            ' row.
            node1 = tlQuasator.AppendNode(New Object() {dtW.Rows(0)("KURZBEZEICHNUNG").ToString}, rootNode, CheckState.Unchecked)

            For k = 0 To newDatasource.Count - 1
                vWO1 = ""
                vWO2 = ""
                vWO3 = ""

                vWO1 = newDatasource(k).WO1
                node2 = tlQuasator.AppendNode(New Object() {vWO1}, node1, setNodeTag(0, 1, newDatasource(k).Data))

                Dim groupOerter = From d In newDatasource(k).Data
                                      Group By vW2 = d.Field(Of String)("W2")
                                      Into dataList = Group, Count()
                                      Select WO2 = vW2, Data = dataList.ToList()
                Dim newDatasourceOerter = groupOerter.ToList()

                For l = 0 To newDatasourceOerter.Count - 1
                    vWO2 = newDatasourceOerter(l).WO2
                    ' Null or blank W2 values are skipped, and the fallback at node3 and node2
                    ' then supplies a leaf.
                    If Trim(vWO2) = "" Then Continue For

                    node3 = tlQuasator.AppendNode(New Object() {vWO2}, node2, setNodeTag(0, 2, newDatasourceOerter(l).Data))

                    Dim groupAbteilungen = From d In newDatasourceOerter(l).Data
                                           Group By vW3 = d.Field(Of String)("W3")
                                           Into dataList = Group, Count()
                                           Select WO3 = vW3, Data = dataList.ToList()
                    Dim newDatasourceAbteilungen = groupAbteilungen.ToList()
                    For m = 0 To newDatasourceAbteilungen.Count - 1
                        vWO3 = newDatasourceAbteilungen(m).WO3
                        If Trim(vWO3) = "" Then Continue For

                        node4 = tlQuasator.AppendNode(New Object() {vWO3}, node3, setNodeTag(0, 3, newDatasourceAbteilungen(m).Data))
                        For n = 0 To newDatasourceAbteilungen(m).Data.Count - 1
                            tlQuasator.AppendNode(New Object() {newDatasourceAbteilungen(m).Data(n)("NAME")}, node4, setNodeTag(newDatasourceAbteilungen(m).Data(n)("ID"), 3, New List(Of DataRow)))
                        Next
                    Next

                    ' A W2 node without W3 children receives one leaf built from the group's first
                    ' row.
                    If node3.HasChildren Then
                    Else
                        tlQuasator.AppendNode(New Object() {newDatasourceOerter(l).Data(0)("NAME")}, node3, setNodeTag(newDatasourceOerter(l).Data(0)("ID"), 2, newDatasourceOerter(l).Data))
                    End If

                Next

                ' A W1 node without W2 children receives one leaf, tagged with the IDs of the
                ' whole W1 group.
                If node2.HasChildren Then
                Else
                    tlQuasator.AppendNode(New Object() {newDatasource(k).Data(0)("NAME")}, node2, setNodeTag(newDatasource(k).Data(0)("ID"), 1, newDatasource(k).Data))
                End If

            Next
        Next


        tlQuasator.EndUnboundLoad()
        tlQuasator.ExpandToLevel(0)

    End Sub

    ''' <summary>
    ''' Joins the ID column of pListRow with commas, e.g. rows 5, 7 and 9 give "5,7,9", and passes
    ''' that string with pIdWO and pLevel to CalbeTra.MyList.
    ''' </summary>
    Private Function setNodeTag(ByVal pIdWO As Integer, ByVal pLevel As Integer, pListRow As List(Of DataRow)) As CalbeTra.MyList

        Dim str As String = ""
        For i = 0 To pListRow.Count - 1
            str = str & If(str = "", "", ",") & pListRow(i)("ID").ToString
        Next
        ' Leaf nodes pass an empty list, so their string is just their own ID, e.g. 12 gives "12".
        If str = "" Then str = pIdWO
        Return New CalbeTra.MyList(str, pIdWO, pLevel)

    End Function

    ''' <summary>
    ''' Enables the map image button only when a map entry exists for this location and the current
    ''' FBW_KOPF.
    ''' </summary>
    Private Sub RefreshMapImage(pIdT_Quasator As Integer)

        Dim dtKarte As DataTable = DorlaVex.C_Data.Table("SELECT ID FROM FBW_KOPF_KARTE WHERE ID_FBW_KOPF=0" & IdFBW_Kopf & "AND ID_T_QUASATOR=0" & pIdT_Quasator)
        Dim visible As Boolean = False
        If dtKarte.Rows.Count > 0 Then visible = True

        ' With zero rows the button is disabled, and with one or more rows it is enabled.
        bbiMapImage.Enabled = visible

    End Sub

End Class
