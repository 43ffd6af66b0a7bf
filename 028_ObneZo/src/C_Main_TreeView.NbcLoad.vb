' Rebuilds a DevExpress NavBarControl as a navigation pane of groups, each holding one TreeList
' whose nodes carry string tags naming the entry they stand for. The groups and their order come
' from the ACL_TREEVIEW rows that have a GROUP_LDNR. Each row's TREEVIEW key picks a branch of the
' Select Case. Most branches check a licence through lizenz, fill a fresh tree from localized
' captions or catalogue tables, wrap it in a container group and pass it to AddCustomNodes. Keys
' without a branch are looked up in CUSTOM_MENU. All groups are built between BeginUpdate and
' EndUpdate, and only afterwards is lTreeNodes cleared and refilled with the caption, node tag and
' group tag of the nodes in each group's tree.
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraTreeList
Imports Microsoft.Data.SqlClient
Imports WfpLocCore.C_Loc
Imports LanviVo
Imports LanviVo.C_SharedData
Imports DorlaVex.C_Data
Imports CalbeTra
Imports CyvaTra.C_XML

Partial Public Class C_Main_TreeView
  ''' <summary>
  ''' Takes the bar ByRef and works on it directly, so the caller's NavBarControl ends up holding
  ''' only the groups built here. Besides the bar, the method rewrites the shared lTreeNodes list,
  ''' so anything reading that list afterwards sees only the nodes of this latest build.
  ''' </summary>
  Public Sub nbc_Load(ByRef pNbcByRef As NavBarControl)
    LoadAdrKategoryTypes()

    ' VB evaluates the comparison before Not, so lDebug is True only when the Debug key in the XML
    ' config at IniFilePath reads exactly "1". Any other value gives False.
    Dim lDebug As Boolean
    lDebug = Not IniXmlConfigKey("Debug", IniFilePath) <> "1"
    ' BeginUpdate holds back repainting until the EndUpdate after the group loop. Every group and
    ' tree below is built while updates are held, so the two calls have to stay paired around the
    ' loop.
    pNbcByRef.BeginUpdate()
    ' Removes the groups and items left by an earlier call, so each call rebuilds the bar from
    ' nothing instead of appending to it.
    pNbcByRef.Items.Clear()
    pNbcByRef.Groups.Clear()
    pNbcByRef.Items.Clear()
    pNbcByRef.PaintStyleKind = NavBarViewKind.NavigationPane
    ' Loads the captions for all numeric text keys in a single call. Every key read through
    ' C_Loc.Item in the branches below appears in this list, and each node caption is resolved
    ' from it, while the node tags stay fixed strings in every language.
    Dim C_Loc = LoadColString(0, "17,206,18,212,207,208,149,210,211,225,230,231,232, 233,234,235,236,237,238,239,326,328,333,334,367,368,370,371,372,374,375,377,378,379,413,585,586,587,588,589,638,639,640,641,642,643,644,722,736,737,738,929,938,945,940,941,735,944,977,978,1182,1297,1298,1299,1300,1307,1335,1336,1435,1451,1457,1458,1459,1475,1522,1523,1550,1553,1554,1555,1647,1650,1651,1652,1676,1677,1679,1680,1681,1828,1842,1925,1965,2175,2176,2177,2178,2179,2180,2269,2481, 2482,2619,2646,2667,2705,2729,2858,2921,2976,2977,2978,3006,3007,3008,3009,3010,3011,3012,3013,3014,3164,3212,3374,3377,3378,3379,3380,3381,3382,3501,3571,3572,3573,3604,3651,3649,3969,4234,4289,4529,4594,4714,4715,4716,5039,1572,5182", "")
    Dim myNav As New NavBarItem
    Dim tl As TreeList
    ' myTlNodes is never assigned, so it stays Nothing. Passing it as the parent to AppendNode
    ' puts a node at the root level of its tree, while myTlNodes1 to myTlNodes3 hold the current
    ' parent and child levels.
    Dim myTlNodes As TreeListNode
    Dim myTlNodes1 As TreeListNode
    Dim myTlNodes2 As TreeListNode
    Dim myTlNodes3 As TreeListNode

    ' Called after the bar has been cleared and before any group is built.
    GroupMenu()

    ' Only rows with a GROUP_LDNR take part, and their GROUP_LDNR order becomes the top-to-bottom
    ' order of the groups. A row whose branch fails its licence check adds nothing, so the bar can
    ' hold fewer groups than this query returns.
    Dim idta = Table("SELECT ID,TREEVIEW FROM ACL_TREEVIEW WHERE GROUP_LDNR IS NOT NULL ORDER BY GROUP_LDNR")
    For i1 As Integer = 0 To idta.Rows.Count - 1
      ' The TREEVIEW value is matched exactly against the built-in group keys. A key with no
      ' branch here is treated as a user-defined group in Case Else.
      Select Case idta.Rows(i1)("TREEVIEW")
        Case "GR_COCKPIT"
          ' The group appears only when EINST_COCKPIT holds at least one allowed row, and
          ' ISNULL(UNZULASSIG,0)=0 counts a NULL flag as allowed. The count covers all allowed
          ' rows, while the child query below also needs FUR_DETAIL=1. As a result, the group can
          ' show a bare cockpit node with no children.
          If Table(" SELECT COUNT(ID) FROM EINST_COCKPIT WHERE ISNULL(UNZULASSIG,0)=0").Rows(0)(0) > 0 Then
            tl = CreateNewTl()
            myTlNodes2 = tl.AppendNode(New Object() {C_Loc.Item("2175")}, myTlNodes)
            ' Starts as a leaf and becomes a parent only inside the loop. With no detail rows, the
            ' node never gets an expand button.
            myTlNodes2.HasChildren = False
            myTlNodes2.Tag = "COCKPIT"
            Dim idta2 = Table("SELECT ID,NODE_NAME,NODE_TAG FROM EINST_COCKPIT WHERE ISNULL(UNZULASSIG,0)=0 AND ISNULL(FUR_DETAIL,0) =1 ORDER BY LDNR")
            For i2 As Integer = 0 To idta2.Rows.Count - 1
              myTlNodes2.HasChildren = True
              myTlNodes3 = tl.AppendNode(New Object() {idta2.Rows(i2)("NODE_NAME").ToString}, myTlNodes2)
              myTlNodes3.HasChildren = False
              ' Child tags join a fixed prefix with the row's NODE_TAG, so a NODE_TAG of DETAIL
              ' gives COCKPIT_DETAIL; the caption is NODE_NAME shown as text.
              myTlNodes3.Tag = "COCKPIT_" & idta2.Rows(i2)("NODE_TAG").ToString
            Next
            idta2 = Nothing
            tl.ExpandAll()

            ' Groups.Add returns the added group, so the With block configures a group that is
            ' already part of the bar. The container height copies the tree's height at this
            ' point, before the tree is docked. Once Dock is Fill, the tree follows the
            ' container's size instead.
            With pNbcByRef.Groups.Add(New NavBarGroup(CStr(C_Loc.Item("2176"))))
              .GroupStyle = NavBarGroupStyle.ControlContainer
              .ControlContainer.Height = tl.Height
              .ControlContainer.Controls.Add(tl)
              .SmallImageIndex = 12
              .LargeImageIndex = 12
              .Tag = "GR_COCKPIT"
            End With
            ' Receives the same key the group's Tag carries. It runs after the group is in the bar
            ' and before the tree is docked, so any nodes it adds are present when lTreeNodes is
            ' filled after the loop.
            AddCustomNodes("GR_COCKPIT", tl)

            tl.Dock = DockStyle.Fill
          End If
        Case "GR_PLAN_BETRIEB"
          ' The group exists only while lizenz reports a value above zero for PLAN_BETRIEB.
          ' Otherwise no tree is created and this key adds nothing to the bar.
          If lizenz("PLAN_BETRIEB") > 0 Then
            tl = CreateNewTl()
            ' The single node and the group caption both use key 3007, so the node repeats the
            ' group's title.
            myTlNodes2 = tl.AppendNode(New Object() {C_Loc.Item("3007")}, myTlNodes)
            myTlNodes2.HasChildren = False
            myTlNodes2.Tag = "FBW_BETRIEB"
            With pNbcByRef.Groups.Add(New NavBarGroup(CStr(C_Loc.Item("3007"))))
              .GroupStyle = NavBarGroupStyle.ControlContainer
              .ControlContainer.Height = tl.Height
              .ControlContainer.Controls.Add(tl)
              .SmallImageIndex = 7
              .LargeImageIndex = 7
              .Tag = "GR_PLAN_BETRIEB"
            End With
            AddCustomNodes("GR_PLAN_BETRIEB", tl)

            tl.Dock = DockStyle.Fill
            tl.ExpandAll()
          End If
        Case "GR_PLAN_MASSNAHME"
          If lizenz("PLAN_MASSNAHME") > 0 Then
            tl = CreateNewTl()
            myTlNodes2 = tl.AppendNode(New Object() {C_Loc.Item("3008")}, myTlNodes)
            ' A fixed parent with six leaf children. Only the tags identify the entries, since the
            ' captions change with the loaded language.
            myTlNodes2.HasChildren = True
            myTlNodes2.Tag = "OBRINO_MASSNAHME"
            myTlNodes3 = tl.AppendNode(New Object() {C_Loc.Item("3009")}, myTlNodes2)
            myTlNodes3.HasChildren = False
            myTlNodes3.Tag = "OBRINO_FLACHE"
            myTlNodes3 = tl.AppendNode(New Object() {C_Loc.Item("3010")}, myTlNodes2)
            myTlNodes3.HasChildren = False
            myTlNodes3.Tag = "OBRINO_HOLZEINSCHLAG"
            myTlNodes3 = tl.AppendNode(New Object() {C_Loc.Item("3011")}, myTlNodes2)
            myTlNodes3.HasChildren = False
            myTlNodes3.Tag = "OBRINO_PFLEGE"
            myTlNodes3 = tl.AppendNode(New Object() {C_Loc.Item("3012")}, myTlNodes2)
            myTlNodes3.HasChildren = False
            myTlNodes3.Tag = "OBRINO_PFLANZUNG"
            myTlNodes3 = tl.AppendNode(New Object() {C_Loc.Item("3013")}, myTlNodes2)
            myTlNodes3.HasChildren = False
            myTlNodes3.Tag = "OBRINO_KAEFER"
            myTlNodes3 = tl.AppendNode(New Object() {C_Loc.Item("3014")}, myTlNodes2)
            myTlNodes3.HasChildren = False
            myTlNodes3.Tag = "OBRINO_SONSTIGES"
            With pNbcByRef.Groups.Add(New NavBarGroup(CStr(C_Loc.Item("3008"))))
              .GroupStyle = NavBarGroupStyle.ControlContainer
              .ControlContainer.Height = tl.Height
              .ControlContainer.Controls.Add(tl)
              .SmallImageIndex = 15
              .LargeImageIndex = 15
              .Tag = "GR_PLAN_MASSNAHME"
            End With
            AddCustomNodes("GR_PLAN_MASSNAHME", tl)

            tl.Dock = DockStyle.Fill
            tl.ExpandAll()
          End If
        Case "GR_AUFTRAGS"
          If lizenz("AUFTRAGS") > 0 Then
            tl = CreateNewTl()
            ' Both nodes sit at the root level, and the group caption uses key 1553, which differs
            ' from either node caption.
            myTlNodes2 = tl.AppendNode(New Object() {C_Loc.Item("1554")}, myTlNodes)
            myTlNodes2.HasChildren = True
            myTlNodes2.Tag = "AUFTRAGE"
            myTlNodes2 = tl.AppendNode(New Object() {C_Loc.Item("1555")}, myTlNodes)
            myTlNodes2.HasChildren = False
            myTlNodes2.Tag = "TERMINPLAN"
            With pNbcByRef.Groups.Add(New NavBarGroup(CStr(C_Loc.Item("1553"))))
              .GroupStyle = NavBarGroupStyle.ControlContainer
              .ControlContainer.Height = tl.Height
              .ControlContainer.Controls.Add(tl)
              .SmallImageIndex = 16
              .LargeImageIndex = 16
              .Tag = "GR_AUFTRAGS"
            End With
            AddCustomNodes("GR_AUFTRAGS", tl)

            tl.Dock = DockStyle.Fill
            tl.ExpandAll()
          End If
        Case "GR_ADR"
          ' Built without a licence check, so this group appears whenever ACL_TREEVIEW lists
          ' GR_ADR with a GROUP_LDNR.
          tl = CreateNewTl()
          myTlNodes1 = tl.AppendNode(New Object() {C_Loc.Item("18")}, myTlNodes)
          myTlNodes1.HasChildren = True
          myTlNodes1.Tag = "ADR"
          ' Adds one child per allowed address category, in LDNR order. The tag joins ADR_ with
          ' the category's TYP, so TYP 3 gives ADR_3, and the caption is LANG shown as text.
          Dim idta1 = Table("SELECT LANG,TYP FROM T_KAT_ADRESS WHERE ISNULL(UNZULASSIG,0)=0 ORDER BY LDNR")
          For i2 As Integer = 0 To idta1.Rows.Count - 1
            myTlNodes2 = tl.AppendNode(New Object() {idta1.Rows(i2)("LANG").ToString}, myTlNodes1)
            myTlNodes2.HasChildren = False
            myTlNodes2.Tag = "ADR_" & idta1.Rows(i2)("TYP").ToString
          Next
          idta1 = Nothing
          ' The fixed root nodes are appended after the category parent, so ADR_ALL, CALENDAR,
          ' DOK_OFFICE and AIZ always appear below the categories.
          myTlNodes2 = tl.AppendNode(New Object() {C_Loc.Item("3164")}, myTlNodes)
          myTlNodes2.HasChildren = False
          myTlNodes2.Tag = "ADR_ALL"
          myTlNodes2 = tl.AppendNode(New Object() {C_Loc.Item("929")}, myTlNodes)
          myTlNodes2.HasChildren = False
          myTlNodes2.Tag = "CALENDAR"
          myTlNodes2 = tl.AppendNode(New Object() {C_Loc.Item("3501")}, myTlNodes)
          myTlNodes2.HasChildren = False
          myTlNodes2.Tag = "DOK_OFFICE"
          myTlNodes2 = tl.AppendNode(New Object() {C_Loc.Item("737")}, myTlNodes)
          myTlNodes2.HasChildren = False
          myTlNodes2.Tag = "AIZ"
          With pNbcByRef.Groups.Add(New NavBarGroup(CStr(C_Loc.Item("206"))))
            .GroupStyle = NavBarGroupStyle.ControlContainer
            .ControlContainer.Height = tl.Height
            .ControlContainer.Controls.Add(tl)
            .SmallImageIndex = 21
            .LargeImageIndex = 21
            .Tag = "GR_ADR"
          End With
          AddCustomNodes("GR_ADR", tl)

          tl.Dock = DockStyle.Fill
          tl.ExpandAll()
        Case "GR_STEH"
          If lizenz("STEH") > 0 Then
            tl = CreateNewTl()
            ' STEH_KOMM is a parent with two children, followed by two root leaves. Reassigning
            ' myTlNodes2 afterwards does not move the children, since each was attached to its
            ' parent when it was appended.
            myTlNodes2 = tl.AppendNode(New Object() {C_Loc.Item("1298")}, myTlNodes)
            myTlNodes2.HasChildren = True
            myTlNodes2.Tag = "STEH_KOMM"
            myTlNodes3 = tl.AppendNode(New Object() {C_Loc.Item("1335")}, myTlNodes2)
            myTlNodes3.HasChildren = False
            myTlNodes3.Tag = "STEHIMPAPR"
            myTlNodes3 = tl.AppendNode(New Object() {C_Loc.Item("1336")}, myTlNodes2)
            myTlNodes3.HasChildren = False
            myTlNodes3.Tag = "STEHEXPREC"
            myTlNodes2 = tl.AppendNode(New Object() {C_Loc.Item("1299")}, myTlNodes)
            myTlNodes2.HasChildren = False
            myTlNodes2.Tag = "STEH"
            myTlNodes2 = tl.AppendNode(New Object() {C_Loc.Item("1300")}, myTlNodes)
            myTlNodes2.HasChildren = False
            myTlNodes2.Tag = "SIZ"
            With pNbcByRef.Groups.Add(New NavBarGroup(CStr(C_Loc.Item("1297"))))
              .GroupStyle = NavBarGroupStyle.ControlContainer
              .ControlContainer.Height = tl.Height
              .ControlContainer.Controls.Add(tl)
              .SmallImageIndex = 2
              .LargeImageIndex = 2
              .Tag = "GR_STEH"
            End With
            AddCustomNodes("GR_STEH", tl)

            tl.Dock = DockStyle.Fill
            tl.ExpandAll()
          End If
        Case "GR_FOERDER"
          ' Shown only with the FOERDERUNG licence. Caption key 2976 of this group is also used
          ' for the EINST_FOERDER node in the settings group.
          If lizenz("FOERDERUNG") > 0 Then
            tl = CreateNewTl()
            myTlNodes2 = tl.AppendNode(New Object() {C_Loc.Item("2977")}, myTlNodes)
            myTlNodes2.HasChildren = False
            myTlNodes2.Tag = "LEIST_FOERDER"
            myTlNodes2 = tl.AppendNode(New Object() {C_Loc.Item("2978")}, myTlNodes)
            myTlNodes2.HasChildren = False
            myTlNodes2.Tag = "IZ_FOERDER"
            With pNbcByRef.Groups.Add(New NavBarGroup(CStr(C_Loc.Item("2976"))))
              .GroupStyle = NavBarGroupStyle.ControlContainer
              .ControlContainer.Height = tl.Height
              .ControlContainer.Controls.Add(tl)
              .SmallImageIndex = 26
              .LargeImageIndex = 26
              .Tag = "GR_FOERDER"
            End With
            AddCustomNodes("GR_FOERDER", tl)

            tl.Dock = DockStyle.Fill
            tl.ExpandAll()
          End If
        Case "GR_LAGER"
          If lizenz("LAGER") > 0 Then
            tl = CreateNewTl()
            ' Returns one row per storage group joined to its area, plus a row with NULL group
            ' columns for an area without allowed groups, because the LEFT JOIN keeps every
            ' allowed area. The group filter sits in the ON clause, so disallowed groups drop out
            ' without removing their area. Captions fall back from BEZEICHNUNG_TREE to LANG to
            ' KURZ. Ordering by area LDNR, then area ID, keeps all rows of one area together,
            ' which the loop relies on.
            Dim idta1 = Table("SELECT T_LAGERBEREICH.ID ID_T_LAGERBEREICH,ISNULL(ISNULL(T_LAGERBEREICH.BEZEICHNUNG_TREE,T_LAGERBEREICH.LANG),T_LAGERBEREICH.KURZ) LAGERBEREICH,T_LAGERGRUPPE.ID ID_T_LAGERGRUPPE,ISNULL(ISNULL(T_LAGERGRUPPE.BEZEICHNUNG_TREE,T_LAGERGRUPPE.LANG),T_LAGERGRUPPE.KURZ) LAGERGRUPPE FROM T_LAGERBEREICH LEFT JOIN T_LAGERGRUPPE ON T_LAGERGRUPPE.ID_T_LAGERBEREICH = T_LAGERBEREICH.ID AND T_LAGERGRUPPE.UNZULASSIG = 0 WHERE T_LAGERBEREICH.UNZULASSIG = 0 ORDER BY T_LAGERBEREICH.LDNR,T_LAGERBEREICH.ID,T_LAGERGRUPPE.LDNR")
            For i2 As Integer = 0 To idta1.Rows.Count - 1
              ' A new area node starts on the first row, or whenever the area ID differs from the
              ' previous row. Example: rows (area 4, group 10), (area 4, group 11) and (area 9, no
              ' group) give area 4 with children 10 and 11, then area 9 as a leaf.
              If i2 = 0 OrElse idta1.Rows(i2)("ID_T_LAGERBEREICH").ToString <> idta1.Rows(i2 - 1)("ID_T_LAGERBEREICH").ToString Then
                myTlNodes2 = tl.AppendNode(New Object() {idta1.Rows(i2)("LAGERBEREICH").ToString}, myTlNodes)
                ' A NULL group ID becomes an empty string through ToString, so the area is marked
                ' as a parent only when its first row carries a group.
                myTlNodes2.HasChildren = idta1.Rows(i2)("ID_T_LAGERGRUPPE").ToString <> ""
                ' The ID is appended without a separator, so area 4 gets the tag LAGER_BEREICH4
                ' and group 10 gets LAGER_GRUPPE10.
                myTlNodes2.Tag = "LAGER_BEREICH" & idta1.Rows(i2)("ID_T_LAGERBEREICH").ToString
              End If
              If idta1.Rows(i2)("ID_T_LAGERGRUPPE").ToString <> "" Then
                ' myTlNodes2 still points at the area node created for this row or an earlier row
                ' of the same area. This is why the rows must arrive grouped by area.
                myTlNodes3 = tl.AppendNode(New Object() {idta1.Rows(i2)("LAGERGRUPPE").ToString}, myTlNodes2)
                myTlNodes3.HasChildren = False
                myTlNodes3.Tag = "LAGER_GRUPPE" & idta1.Rows(i2)("ID_T_LAGERGRUPPE").ToString
              End If
            Next
            idta1 = Nothing
            With pNbcByRef.Groups.Add(New NavBarGroup(CStr(C_Loc.Item("3969"))))
              .GroupStyle = NavBarGroupStyle.ControlContainer
              .ControlContainer.Height = tl.Height
              .ControlContainer.Controls.Add(tl)
              .SmallImageIndex = 27
              .LargeImageIndex = 27
              .Tag = "GR_LAGER"
            End With
            AddCustomNodes("GR_LAGER", tl)

            tl.Dock = DockStyle.Fill
            tl.ExpandAll()
          End If
        Case "GR_HOLZLAGER"
          ' Gated by the same LAGER licence as GR_LAGER, so both storage groups appear or vanish
          ' together when ACL_TREEVIEW lists both keys.
          If lizenz("LAGER") > 0 Then
            tl = CreateNewTl()
            ' Uses the same area and group layout as GR_LAGER, read from the timber storage
            ' tables. Captions fall back from LANG to KURZ, and tags use the HOLZLAGER_BEREICH and
            ' HOLZLAGER_GRUPPE prefixes with the ID appended directly.
            Dim idta1 = Table("SELECT T_HOLZLAGERBEREICH.ID ID_T_HOLZLAGERBEREICH,ISNULL(ISNULL(T_HOLZLAGERBEREICH.LANG,T_HOLZLAGERBEREICH.LANG),T_HOLZLAGERBEREICH.KURZ) HOLZLAGERBEREICH,T_HOLZLAGERGRUPPE.ID ID_T_HOLZLAGERGRUPPE,ISNULL(ISNULL(T_HOLZLAGERGRUPPE.LANG,T_HOLZLAGERGRUPPE.LANG),T_HOLZLAGERGRUPPE.KURZ) HOLZLAGERGRUPPE FROM T_HOLZLAGERBEREICH LEFT JOIN T_HOLZLAGERGRUPPE ON T_HOLZLAGERGRUPPE.ID_T_HOLZLAGERBEREICH = T_HOLZLAGERBEREICH.ID AND T_HOLZLAGERGRUPPE.UNZULASSIG = 0 WHERE T_HOLZLAGERBEREICH.UNZULASSIG = 0 ORDER BY T_HOLZLAGERBEREICH.LDNR,T_HOLZLAGERBEREICH.ID,T_HOLZLAGERGRUPPE.LDNR")
            For i2 As Integer = 0 To idta1.Rows.Count - 1
              If i2 = 0 OrElse idta1.Rows(i2)("ID_T_HOLZLAGERBEREICH").ToString <> idta1.Rows(i2 - 1)("ID_T_HOLZLAGERBEREICH").ToString Then
                myTlNodes2 = tl.AppendNode(New Object() {idta1.Rows(i2)("HOLZLAGERBEREICH").ToString}, myTlNodes)
                myTlNodes2.HasChildren = idta1.Rows(i2)("ID_T_HOLZLAGERGRUPPE").ToString <> ""
                myTlNodes2.Tag = "HOLZLAGER_BEREICH" & idta1.Rows(i2)("ID_T_HOLZLAGERBEREICH").ToString
              End If
              If idta1.Rows(i2)("ID_T_HOLZLAGERGRUPPE").ToString <> "" Then
                myTlNodes3 = tl.AppendNode(New Object() {idta1.Rows(i2)("HOLZLAGERGRUPPE").ToString}, myTlNodes2)
                myTlNodes3.HasChildren = False
                myTlNodes3.Tag = "HOLZLAGER_GRUPPE" & idta1.Rows(i2)("ID_T_HOLZLAGERGRUPPE").ToString
              End If
            Next
            idta1 = Nothing
            With pNbcByRef.Groups.Add(New NavBarGroup(CStr(C_Loc.Item("5039"))))
              .GroupStyle = NavBarGroupStyle.ControlContainer
              .ControlContainer.Height = tl.Height
              .ControlContainer.Controls.Add(tl)
              .SmallImageIndex = 27
              .LargeImageIndex = 27
              .Tag = "GR_HOLZLAGER"
            End With
            AddCustomNodes("GR_HOLZLAGER", tl)

            tl.Dock = DockStyle.Fill
            tl.ExpandAll()
          End If
        Case "GR_HAB"
          If lizenz("HAB") > 0 Then
            tl = CreateNewTl()
            myTlNodes2 = tl.AppendNode(New Object() {C_Loc.Item("586")}, myTlNodes)
            myTlNodes2.HasChildren = False
            myTlNodes2.Tag = "HAB"
            ' The combination list is fetched with the current user, the ACL id and the relation
            ' KOMBI_HAB as parameters. Only rows whose IST_HAB_MAINVIEW_VISIBLE is true become
            ' children of HAB, tagged HAB_KOMBI_ plus the row ID, so ID 5 gives HAB_KOMBI_5.
            Dim idta1 = Table("midetor_MODELS_KOMBI_REL_SEL", New SqlParameter() {ParBindInt32("ID_USER", ID_User), ParBindInt32("ID_ACL", ID_ACL), ParBindNVarCh("RELATION", 50, "KOMBI_HAB")})
            For i2 As Integer = 0 To idta1.Rows.Count - 1
              If idta1.Rows(i2)("IST_HAB_MAINVIEW_VISIBLE") Then
                myTlNodes3 = tl.AppendNode(New Object() {idta1.Rows(i2)("NAME").ToString}, myTlNodes2)
                myTlNodes3.HasChildren = False
                myTlNodes3.Tag = "HAB_KOMBI_" & idta1.Rows(i2)("ID").ToString
              End If
            Next
            idta1 = Nothing
            ' The LOSVORGABE node is added only when the option LOSVORGABE_VERWENDEN holds a
            ' non-zero number, which converts to True here.
            If C_Optionen.GetNumber("LOSVORGABE_VERWENDEN") Then
              myTlNodes2 = tl.AppendNode(New Object() {C_Loc.Item("2646")}, myTlNodes)
              myTlNodes2.HasChildren = False
              myTlNodes2.Tag = "LOSVORGABE"
            End If
            myTlNodes2 = tl.AppendNode(New Object() {C_Loc.Item("1842")}, myTlNodes)
            myTlNodes2.HasChildren = False
            myTlNodes2.Tag = "BM"
            myTlNodes2 = tl.AppendNode(New Object() {C_Loc.Item("736")}, myTlNodes)
            myTlNodes2.HasChildren = False
            myTlNodes2.Tag = "HIZ"
            With pNbcByRef.Groups.Add(New NavBarGroup(CStr(C_Loc.Item("585"))))
              .GroupStyle = NavBarGroupStyle.ControlContainer
              .ControlContainer.Height = tl.Height
              .ControlContainer.Controls.Add(tl)
              .SmallImageIndex = 25
              .LargeImageIndex = 25
              .Tag = "GR_HAB"
            End With
            AddCustomNodes("GR_HAB", tl)

            tl.Dock = DockStyle.Fill
            tl.ExpandAll()
          End If
        Case "GR_VERM"
          ' Either invoicing licence is enough to build the group. Which parts of the tree then
          ' appear depends on each licence separately.
          If lizenz("RECHFA") > 0 Or lizenz("RECHFA_ABR") > 0 Then
            tl = CreateNewTl()
            ' Unlike most branches, this one adds the tree to the group's container only at the
            ' end of the With block, after all nodes are appended.
            With pNbcByRef.Groups.Add(New NavBarGroup(CStr(C_Loc.Item("722"))))
              .GroupStyle = NavBarGroupStyle.ControlContainer
              .ControlContainer.Height = tl.Height
              .SmallImageIndex = 8
              .LargeImageIndex = 8
              .Tag = "GR_VERM"
              ' isAbr follows RECHFA_ABR and decides on categories whose IST_AUSGANGSRECHNUNG is
              ' 0. isAng follows RECHFA and decides on the ANGEBOT node and on categories whose
              ' flag is set.
              Dim isAbr As Boolean = lizenz("RECHFA_ABR") > 0
              Dim isAng As Boolean = lizenz("RECHFA") > 0
              If isAng Then
                myTlNodes1 = tl.AppendNode(New Object() {C_Loc.Item("1925")}, myTlNodes)
                myTlNodes1.HasChildren = True
                myTlNodes1.Tag = "ANGEBOT"
                ' Only categories flagged both as IST_RECHNUNG and IST_AUSGANGSRECHNUNG get an
                ' offer child. The caption prefers BEZEICHNUNG_ANGEBOT, then LANG, then KURZ, and
                ' the tag is ANGEBOTFA_ plus TYP.
                Dim idta1 = Table("SELECT ISNULL(ISNULL(BEZEICHNUNG_ANGEBOT,LANG),KURZ) AS LANG,TYP FROM T_KAT_ADRESS WHERE ISNULL(UNZULASSIG,0)=0 AND ISNULL(IST_RECHNUNG,0)=1 AND ISNULL(IST_AUSGANGSRECHNUNG,0) =1 ORDER BY LDNR")
                For i2 As Integer = 0 To idta1.Rows.Count - 1
                  myTlNodes2 = tl.AppendNode(New Object() {idta1.Rows(i2)("LANG").ToString}, myTlNodes1)
                  myTlNodes2.HasChildren = False
                  myTlNodes2.Tag = "ANGEBOTFA_" & idta1.Rows(i2)("TYP").ToString
                Next
                idta1 = Nothing
              End If
              myTlNodes1 = tl.AppendNode(New Object() {C_Loc.Item("938")}, myTlNodes)
              myTlNodes1.HasChildren = True
              myTlNodes1.Tag = "RECHNUNG"
              ' The RECHNUNG node is always added, but its children depend on the licences. ISNULL
              ' turns a missing IST_AUSGANGSRECHNUNG into 0, so the comparison below never meets
              ' DBNull.
              Dim idta2 = Table("SELECT ISNULL(ISNULL(BEZEICHNUNG_RECH,LANG),KURZ) AS LANG,TYP , ISNULL(IST_AUSGANGSRECHNUNG,0) AS IST_AUSGANGSRECHNUNG FROM T_KAT_ADRESS WHERE ISNULL(UNZULASSIG,0)=0 And ISNULL(IST_RECHNUNG,0)=1 ORDER BY LDNR")
              For i2 As Integer = 0 To idta2.Rows.Count - 1
                ' Flagged categories appear only with RECHFA, and the rest only with RECHFA_ABR.
                ' Example: with just RECHFA_ABR, the ANGEBOT node is absent and RECHNUNG lists
                ' only categories whose flag is 0. Both kinds share the RECHFA_ tag prefix.
                If idta2.Rows(i2)("IST_AUSGANGSRECHNUNG") = True Then
                  If isAng Then
                    myTlNodes2 = tl.AppendNode(New Object() {idta2.Rows(i2)("LANG").ToString}, myTlNodes1)
                    myTlNodes2.HasChildren = False
                    myTlNodes2.Tag = "RECHFA_" & idta2.Rows(i2)("TYP").ToString
                  End If
                Else
                  If isAbr Then
                    myTlNodes2 = tl.AppendNode(New Object() {idta2.Rows(i2)("LANG").ToString}, myTlNodes1)
                    myTlNodes2.HasChildren = False
                    myTlNodes2.Tag = "RECHFA_" & idta2.Rows(i2)("TYP").ToString
                  End If
                End If
              Next
              idta2 = Nothing
              myTlNodes2 = tl.AppendNode(New Object() {C_Loc.Item("1475")}, myTlNodes)
              myTlNodes2.HasChildren = False
              myTlNodes2.Tag = "RECHNUNG_JOURNAL"
              myTlNodes2 = tl.AppendNode(New Object() {C_Loc.Item("738")}, myTlNodes)
              myTlNodes2.HasChildren = False
              myTlNodes2.Tag = "VIZ"
              ' Adds the finished tree to the container after all nodes are appended.
              .ControlContainer.Controls.Add(tl)
            End With
            AddCustomNodes("GR_VERM", tl)

            tl.Dock = DockStyle.Fill
            tl.ExpandAll()
          End If
        Case "GR_BELEGE"
          If lizenz("BELEG") > 0 Then
            tl = CreateNewTl()
            myTlNodes2 = tl.AppendNode(New Object() {C_Loc.Item("1680")}, myTlNodes)
            myTlNodes2.HasChildren = False
            myTlNodes2.Tag = "BELEGE"
            myTlNodes2 = tl.AppendNode(New Object() {C_Loc.Item("1681")}, myTlNodes)
            myTlNodes2.HasChildren = False
            myTlNodes2.Tag = "BIZ"
            With pNbcByRef.Groups.Add(New NavBarGroup(CStr(C_Loc.Item("1679"))))
              .GroupStyle = NavBarGroupStyle.ControlContainer
              .ControlContainer.Height = tl.Height
              .ControlContainer.Controls.Add(tl)
              .SmallImageIndex = 0
              .LargeImageIndex = 0
              .Tag = "GR_BELEGE"
            End With
            AddCustomNodes("GR_BELEGE", tl)

            tl.Dock = DockStyle.Fill
            tl.ExpandAll()
          End If
        Case "GR_VERTRAGE"
          ' Any of the three licences builds the group. WPF adds the WALDPFLEGEVERTRAGE node,
          ' while HOLZVERTRAGE and HOLZVERTRAGE_ABR decide whether the HOLZVERTRAG parent appears
          ' and which categories it holds.
          If lizenz("WPF") > 0 Or lizenz("HOLZVERTRAGE_ABR") > 0 Or lizenz("HOLZVERTRAGE") > 0 Then
            Dim isAbr As Boolean = lizenz("HOLZVERTRAGE_ABR") > 0
            Dim isAng As Boolean = lizenz("HOLZVERTRAGE") > 0
            tl = CreateNewTl()
            If lizenz("WPF") > 0 Then
              myTlNodes3 = tl.AppendNode(New Object() {C_Loc.Item("333")}, myTlNodes)
              myTlNodes3.HasChildren = False
              myTlNodes3.Tag = "WALDPFLEGEVERTRAGE"
            End If
            If isAbr Or isAng Then
              myTlNodes3 = tl.AppendNode(New Object() {C_Loc.Item("945")}, myTlNodes)
              myTlNodes3.HasChildren = True
              myTlNodes3.Tag = "HOLZVERTRAG"

              Dim idta1 = Table("SELECT ISNULL(ISNULL(BEZEICHNUNG_VERTRAG,LANG),KURZ) AS LANG,TYP , ISNULL(IST_AUSGANGSRECHNUNG,0) AS IST_AUSGANGSRECHNUNG   FROM T_KAT_ADRESS WHERE ISNULL(UNZULASSIG,0)=0 And ISNULL(IST_RECHNUNG,0)=1 ORDER BY LDNR")
              For i2 As Integer = 0 To idta1.Rows.Count - 1
                ' Uses the same split as the invoice tree in GR_VERM: flagged categories need
                ' HOLZVERTRAGE, and the others need HOLZVERTRAGE_ABR. Every child tag is
                ' HOLZVERTRAGE_ plus TYP, and the caption prefers BEZEICHNUNG_VERTRAG, then LANG,
                ' then KURZ.
                If idta1.Rows(i2)("IST_AUSGANGSRECHNUNG") = True Then
                  If isAng Then
                    Dim myTlNodes4 As TreeListNode = tl.AppendNode(New Object() {idta1.Rows(i2)("LANG").ToString}, myTlNodes3)
                    myTlNodes4.HasChildren = False
                    myTlNodes4.Tag = "HOLZVERTRAGE_" & idta1.Rows(i2)("TYP").ToString
                  End If
                Else
                  If isAbr Then
                    Dim myTlNodes4 As TreeListNode = tl.AppendNode(New Object() {idta1.Rows(i2)("LANG").ToString}, myTlNodes3)
                    myTlNodes4.HasChildren = False
                    myTlNodes4.Tag = "HOLZVERTRAGE_" & idta1.Rows(i2)("TYP").ToString
                  End If
                End If
              Next
              idta1 = Nothing
            End If

            With pNbcByRef.Groups.Add(New NavBarGroup(CStr(C_Loc.Item("334"))))
              .GroupStyle = NavBarGroupStyle.ControlContainer
              .ControlContainer.Height = tl.Height
              .ControlContainer.Controls.Add(tl)
              .SmallImageIndex = 9
              .LargeImageIndex = 9
              .Tag = "GR_VERTRAGE"
            End With
            AddCustomNodes("GR_VERTRAGE", tl)

            tl.Dock = DockStyle.Fill
            tl.ExpandAll()
          End If
        Case "GR_LOGISTIK"
          If lizenz("LOGISTIK") > 0 Then
            tl = CreateNewTl()
            ' Six fixed root leaves come first, then a parent holding the template entries.
            myTlNodes2 = tl.AppendNode(New Object() {C_Loc.Item("2178")}, myTlNodes)
            myTlNodes2.HasChildren = False
            myTlNodes2.Tag = "BER_MEL"
            myTlNodes2 = tl.AppendNode(New Object() {C_Loc.Item("2269")}, myTlNodes)
            myTlNodes2.HasChildren = False
            myTlNodes2.Tag = "ANLIEFERBESTAETIGUNG"
            myTlNodes2 = tl.AppendNode(New Object() {C_Loc.Item("2179")}, myTlNodes)
            myTlNodes2.HasChildren = False
            myTlNodes2.Tag = "TRANS_AUF"
            myTlNodes2 = tl.AppendNode(New Object() {C_Loc.Item("2180")}, myTlNodes)
            myTlNodes2.HasChildren = False
            myTlNodes2.Tag = "LIEFERSCHEIN"
            myTlNodes2 = tl.AppendNode(New Object() {C_Loc.Item("2705")}, myTlNodes)
            myTlNodes2.HasChildren = False
            myTlNodes2.Tag = "ANNAHMESCHEIN"
            myTlNodes2 = tl.AppendNode(New Object() {C_Loc.Item("3649")}, myTlNodes)
            myTlNodes2.HasChildren = False
            myTlNodes2.Tag = "CIM"
            myTlNodes2 = tl.AppendNode(New Object() {C_Loc.Item("2858")}, myTlNodes)
            myTlNodes2.HasChildren = True
            myTlNodes2.Tag = "BRIRIVO_VORLAGE"
            ' The template subtree reuses the captions of five document nodes above, so pairs of
            ' nodes in this tree share a text. Only their _VORLAGE tags tell them apart, and
            ' lTreeNodes later holds both entries with the same caption.
            myTlNodes3 = tl.AppendNode(New Object() {C_Loc.Item("2178")}, myTlNodes2)
            myTlNodes3.HasChildren = False
            myTlNodes3.Tag = "BER_MEL_VORLAGE"
            myTlNodes3 = tl.AppendNode(New Object() {C_Loc.Item("2269")}, myTlNodes2)
            myTlNodes3.HasChildren = False
            myTlNodes3.Tag = "ANLIEFERBESTAETIGUNG_VORLAGE"
            myTlNodes3 = tl.AppendNode(New Object() {C_Loc.Item("2179")}, myTlNodes2)
            myTlNodes3.HasChildren = False
            myTlNodes3.Tag = "TRANS_AUF_VORLAGE"
            myTlNodes3 = tl.AppendNode(New Object() {C_Loc.Item("2180")}, myTlNodes2)
            myTlNodes3.HasChildren = False
            myTlNodes3.Tag = "LIEFERSCHEIN_VORLAGE"
            myTlNodes3 = tl.AppendNode(New Object() {C_Loc.Item("2705")}, myTlNodes2)
            myTlNodes3.HasChildren = False
            myTlNodes3.Tag = "ANNAHMESCHEIN_VORLAGE"
            tl.ExpandAll()

            With pNbcByRef.Groups.Add(New NavBarGroup(CStr(C_Loc.Item("2177"))))
              .GroupStyle = NavBarGroupStyle.ControlContainer
              .ControlContainer.Height = tl.Height
              .ControlContainer.Controls.Add(tl)
              .SmallImageIndex = 23
              .LargeImageIndex = 23
              .Tag = "GR_LOGISTIK"
            End With
            AddCustomNodes("GR_LOGISTIK", tl)

            tl.Dock = DockStyle.Fill
          End If
        Case "GR_LOHN"
          If lizenz("LOHN") > 0 Then
            tl = CreateNewTl()
            ' ZEITERFASSUNG is a parent with two fixed children, followed by the ZIZ root leaf.
            myTlNodes2 = tl.AppendNode(New Object() {C_Loc.Item("1651")}, myTlNodes)
            myTlNodes2.HasChildren = True
            myTlNodes2.Tag = "ZEITERFASSUNG"
            myTlNodes3 = tl.AppendNode(New Object() {C_Loc.Item("1676")}, myTlNodes2)
            myTlNodes3.HasChildren = False
            myTlNodes3.Tag = "MITARBEIT_MONATRAP"
            myTlNodes3 = tl.AppendNode(New Object() {C_Loc.Item("1677")}, myTlNodes2)
            myTlNodes3.HasChildren = False
            myTlNodes3.Tag = "MITARBEIT_UBERSICHT"
            myTlNodes2 = tl.AppendNode(New Object() {C_Loc.Item("1652")}, myTlNodes)
            myTlNodes2.HasChildren = False
            myTlNodes2.Tag = "ZIZ"
            With pNbcByRef.Groups.Add(New NavBarGroup(CStr(C_Loc.Item("1650"))))
              .GroupStyle = NavBarGroupStyle.ControlContainer
              .ControlContainer.Height = tl.Height
              .ControlContainer.Controls.Add(tl)
              .SmallImageIndex = 24
              .LargeImageIndex = 24
              .Tag = "GR_LOHN"
            End With
            AddCustomNodes("GR_LOHN", tl)

            tl.Dock = DockStyle.Fill
            tl.ExpandAll()
          End If
        Case "GR_KLR"
          If lizenz("KLR") > 0 Then
            tl = CreateNewTl()
            myTlNodes2 = tl.AppendNode(New Object() {C_Loc.Item("2482")}, myTlNodes)
            myTlNodes2.HasChildren = False
            myTlNodes2.Tag = "KIZ"
            With pNbcByRef.Groups.Add(New NavBarGroup(CStr(C_Loc.Item("2481"))))
              .GroupStyle = NavBarGroupStyle.ControlContainer
              .ControlContainer.Height = tl.Height
              .ControlContainer.Controls.Add(tl)
              .SmallImageIndex = 17
              .LargeImageIndex = 17
              .Tag = "GR_KLR"
            End With
            AddCustomNodes("GR_KLR", tl)

            tl.Dock = DockStyle.Fill
            tl.ExpandAll()
          End If
        Case "GR_VERSANDMAIL"
          ' This group depends on C_VersandMail.IsModuleVisible rather than on lizenz.
          If C_VersandMail.IsModuleVisible() Then
            tl = CreateNewTl()
            ' Builds three parents, each with one child ending in _NO and one ending in _YES, so
            ' every child tag is its parent's tag plus that suffix.
            myTlNodes2 = tl.AppendNode(New Object() {C_Loc.Item("3377")}, myTlNodes)
            myTlNodes2.HasChildren = True
            myTlNodes2.Tag = "VERSAND_MAIL"
            myTlNodes3 = tl.AppendNode(New Object() {C_Loc.Item("3379")}, myTlNodes2)
            myTlNodes3.HasChildren = False
            myTlNodes3.Tag = "VERSAND_MAIL_NO"
            myTlNodes3 = tl.AppendNode(New Object() {C_Loc.Item("3380")}, myTlNodes2)
            myTlNodes3.HasChildren = False
            myTlNodes3.Tag = "VERSAND_MAIL_YES"
            myTlNodes2 = tl.AppendNode(New Object() {C_Loc.Item("3378")}, myTlNodes)
            myTlNodes2.HasChildren = True
            myTlNodes2.Tag = "VERSAND_DRUCK"
            myTlNodes3 = tl.AppendNode(New Object() {C_Loc.Item("3381")}, myTlNodes2)
            myTlNodes3.HasChildren = False
            myTlNodes3.Tag = "VERSAND_DRUCK_NO"
            myTlNodes3 = tl.AppendNode(New Object() {C_Loc.Item("3382")}, myTlNodes2)
            myTlNodes3.HasChildren = False
            myTlNodes3.Tag = "VERSAND_DRUCK_YES"
            myTlNodes2 = tl.AppendNode(New Object() {C_Loc.Item("4714")}, myTlNodes)
            myTlNodes2.HasChildren = True
            myTlNodes2.Tag = "VERSAND_INTERN"
            myTlNodes3 = tl.AppendNode(New Object() {C_Loc.Item("4715")}, myTlNodes2)
            myTlNodes3.HasChildren = False
            myTlNodes3.Tag = "VERSAND_INTERN_NO"
            myTlNodes3 = tl.AppendNode(New Object() {C_Loc.Item("4716")}, myTlNodes2)
            myTlNodes3.HasChildren = False
            myTlNodes3.Tag = "VERSAND_INTERN_YES"
            With pNbcByRef.Groups.Add(New NavBarGroup(CStr(C_Loc.Item("3374"))))
              .GroupStyle = NavBarGroupStyle.ControlContainer
              .ControlContainer.Height = tl.Height
              .ControlContainer.Controls.Add(tl)
              .SmallImageIndex = 11
              .LargeImageIndex = 11
              .Tag = "GR_VERSANDMAIL"
            End With
            AddCustomNodes("GR_VERSANDMAIL", tl)

            tl.Dock = DockStyle.Fill
            tl.ExpandAll()
          End If
        Case "GR_IMPEXP"
          ' The tree is created without a licence check, so the group always appears when listed.
          ' IMPELDAT and IMPORTFHP need IMP_XML, IMPORTCIM needs LOGISTIK, and IMPORTNGDATEI,
          ' IMPORTWFP and IMPORTVERTRAG are added unconditionally.
          tl = CreateNewTl()
          If lizenz("IMP_XML") > 0 Then
            myTlNodes2 = tl.AppendNode(New Object() {C_Loc.Item("1457")}, myTlNodes)
            myTlNodes2.HasChildren = False
            myTlNodes2.Tag = "IMPELDAT"
            myTlNodes2 = tl.AppendNode(New Object() {C_Loc.Item("1458")}, myTlNodes)
            myTlNodes2.HasChildren = False
            myTlNodes2.Tag = "IMPORTFHP"
          End If
          myTlNodes2 = tl.AppendNode(New Object() {C_Loc.Item("1459")}, myTlNodes)
          myTlNodes2.HasChildren = False
          myTlNodes2.Tag = "IMPORTNGDATEI"
          myTlNodes2 = tl.AppendNode(New Object() {C_Loc.Item("1828")}, myTlNodes)
          myTlNodes2.HasChildren = False
          myTlNodes2.Tag = "IMPORTWFP"
          If lizenz("LOGISTIK") > 0 Then
            myTlNodes2 = tl.AppendNode(New Object() {C_Loc.Item("3651")}, myTlNodes)
            myTlNodes2.HasChildren = False
            myTlNodes2.Tag = "IMPORTCIM"
          End If
          myTlNodes2 = tl.AppendNode(New Object() {C_Loc.Item("5182")}, myTlNodes)
          myTlNodes2.HasChildren = False
          myTlNodes2.Tag = "IMPORTVERTRAG"
          tl.ExpandAll()
          With pNbcByRef.Groups.Add(New NavBarGroup(CStr(C_Loc.Item("212"))))
            .GroupStyle = NavBarGroupStyle.ControlContainer
            .ControlContainer.Height = tl.Height
            .ControlContainer.Controls.Add(tl)
            .SmallImageIndex = 19
            .LargeImageIndex = 19
            .Tag = "GR_IMPEXP"
          End With
          AddCustomNodes("GR_IMPEXP", tl)

          tl.Dock = DockStyle.Fill
        Case "GR_FREIOBJ_UND_KATALOG"
          ' Always built when listed. The FREIOBJEKTE branch needs its licence, while the KATALOG
          ' parent and its seven children are always added.
          tl = CreateNewTl()
          If lizenz("FREIOBJEKTE") > 0 Then
            myTlNodes2 = tl.AppendNode(New Object() {C_Loc.Item("977")}, myTlNodes)
            myTlNodes2.HasChildren = False
            myTlNodes2.Tag = "FREIOBJEKTE"
            ' Adds one child per row of GEO_TYP_OBJECT_TABLE, in LDNR then ID order. The caption
            ' is the logical table name, and the tag is FREIOBJEKTE_ plus the physical table name.
            Dim idta1 = Table("SELECT TABLE_NAME_LOGIC,TABLE_NAME_PHYSICAL FROM GEO_TYP_OBJECT_TABLE ORDER BY LDNR, ID ")
            For i2 As Integer = 0 To idta1.Rows.Count - 1
              myTlNodes3 = tl.AppendNode(New Object() {idta1.Rows(i2)("TABLE_NAME_LOGIC").ToString}, myTlNodes2)
              myTlNodes3.HasChildren = False
              myTlNodes3.Tag = "FREIOBJEKTE_" & idta1.Rows(i2)("TABLE_NAME_PHYSICAL").ToString
            Next
            idta1 = Nothing
          End If
          myTlNodes2 = tl.AppendNode(New Object() {C_Loc.Item("941")}, myTlNodes)
          myTlNodes2.HasChildren = True
          myTlNodes2.Tag = "KATALOG"
          myTlNodes3 = tl.AppendNode(New Object() {C_Loc.Item("735")}, myTlNodes2)
          myTlNodes3.HasChildren = False
          myTlNodes3.Tag = "WARENKATALOG"
          myTlNodes3 = tl.AppendNode(New Object() {C_Loc.Item("1647")}, myTlNodes2)
          myTlNodes3.HasChildren = False
          myTlNodes3.Tag = "MASCHINENBUCH"
          myTlNodes3 = tl.AppendNode(New Object() {C_Loc.Item("328")}, myTlNodes2)
          myTlNodes3.HasChildren = False
          myTlNodes3.Tag = "T_GEMARKUNG"
          myTlNodes3 = tl.AppendNode(New Object() {C_Loc.Item("326")}, myTlNodes2)
          myTlNodes3.HasChildren = False
          myTlNodes3.Tag = "T_QUASATOR"
          myTlNodes3 = tl.AppendNode(New Object() {C_Loc.Item("1550")}, myTlNodes2)
          myTlNodes3.HasChildren = False
          myTlNodes3.Tag = "T_KLR_PROJEKT"
          myTlNodes3 = tl.AppendNode(New Object() {C_Loc.Item("4594")}, myTlNodes2)
          myTlNodes3.HasChildren = False
          myTlNodes3.Tag = "EUDR"
          myTlNodes3 = tl.AppendNode(New Object() {C_Loc.Item("1572")}, myTlNodes2)
          myTlNodes3.HasChildren = False
          myTlNodes3.Tag = "SOLLSTUNDEN"
          tl.ExpandAll()
          With pNbcByRef.Groups.Add(New NavBarGroup(CStr(C_Loc.Item("978"))))
            .GroupStyle = NavBarGroupStyle.ControlContainer
            .ControlContainer.Height = tl.Height
            .ControlContainer.Controls.Add(tl)
            .SmallImageIndex = 14
            .LargeImageIndex = 14
            .Tag = "GR_FREIOBJ_UND_KATALOG"
          End With

          AddCustomNodes("GR_FREIOBJ_UND_KATALOG", tl)
          tl.Dock = DockStyle.Fill
        Case "GR_EINSTELL"
          ' The settings group is always built when listed, and licences only add or drop single
          ' entries. Each check uses the same lizenz key as the matching feature group, so a
          ' settings entry appears under the same licence as that group.
          tl = CreateNewTl()
          myTlNodes2 = tl.AppendNode(New Object() {C_Loc.Item("208")}, myTlNodes)
          myTlNodes2.HasChildren = True
          myTlNodes2.Tag = "NUTZERVERWALTUNG"
          myTlNodes3 = tl.AppendNode(New Object() {C_Loc.Item("17")}, myTlNodes2)
          myTlNodes3.HasChildren = False
          myTlNodes3.Tag = "PERSRECHTE"
          myTlNodes3 = tl.AppendNode(New Object() {C_Loc.Item("210")}, myTlNodes2)
          myTlNodes3.HasChildren = False
          myTlNodes3.Tag = "ZUGRIFFSRECHTE"
          myTlNodes2 = tl.AppendNode(New Object() {C_Loc.Item("638")}, myTlNodes)
          myTlNodes2.HasChildren = False
          myTlNodes2.Tag = "INTERNET"
          myTlNodes2 = tl.AppendNode(New Object() {C_Loc.Item("639")}, myTlNodes)
          myTlNodes2.HasChildren = False
          myTlNodes2.Tag = "GLOB_EINSTEL"
          myTlNodes2 = tl.AppendNode(New Object() {C_Loc.Item("643")}, myTlNodes)
          myTlNodes2.HasChildren = False
          myTlNodes2.Tag = "EINGABEPLICHT"
          myTlNodes2 = tl.AppendNode(New Object() {C_Loc.Item("2667")}, myTlNodes)
          myTlNodes2.HasChildren = False
          myTlNodes2.Tag = "REPORT_CUSTOM"
          myTlNodes2 = tl.AppendNode(New Object() {C_Loc.Item("4529")}, myTlNodes)
          myTlNodes2.HasChildren = False
          myTlNodes2.Tag = "REPORT_CONVERT_EXE"
          ' BRIRIVO_APP_CONFIG follows the LOGISTIK licence and OBRINO_APP_CONFIG follows the
          ' PLAN_MASSNAHME licence, matching the groups whose node tags carry the same prefixes.
          If lizenz("LOGISTIK") > 0 Then
            myTlNodes2 = tl.AppendNode(New Object() {C_Loc.Item("2729")}, myTlNodes)
            myTlNodes2.HasChildren = False
            myTlNodes2.Tag = "BRIRIVO_APP_CONFIG"
          End If
          If lizenz("PLAN_MASSNAHME") > 0 Then
            myTlNodes2 = tl.AppendNode(New Object() {C_Loc.Item("4289")}, myTlNodes)
            myTlNodes2.HasChildren = False
            myTlNodes2.Tag = "OBRINO_APP_CONFIG"
          End If
          myTlNodes2 = tl.AppendNode(New Object() {C_Loc.Item("4234")}, myTlNodes)
          myTlNodes2.HasChildren = False
          myTlNodes2.Tag = "NEWS_CONFIG"
          ' The TAB parent and its first child, TABELLE, share caption key 211 and differ only by
          ' tag.
          myTlNodes2 = tl.AppendNode(New Object() {C_Loc.Item("211")}, myTlNodes)
          myTlNodes2.HasChildren = True
          myTlNodes2.Tag = "TAB"
          myTlNodes3 = tl.AppendNode(New Object() {C_Loc.Item("211")}, myTlNodes2)
          myTlNodes3.HasChildren = False
          myTlNodes3.Tag = "TABELLE"
          If lizenz("BEV_SERVICE") > 0 Then
            myTlNodes3 = tl.AppendNode(New Object() {C_Loc.Item("1965")}, myTlNodes2)
            myTlNodes3.HasChildren = False
            myTlNodes3.Tag = "BEV_ABFRAGEN"
          End If
          myTlNodes3 = tl.AppendNode(New Object() {C_Loc.Item("940")}, myTlNodes2)
          myTlNodes3.HasChildren = False
          myTlNodes3.Tag = "SP_TABELLE"
          myTlNodes3 = tl.AppendNode(New Object() {C_Loc.Item("1182")}, myTlNodes2)
          myTlNodes3.HasChildren = False
          myTlNodes3.Tag = "OBJEKTTYPEN"
          If lizenz("STEH") > 0 Then
            myTlNodes3 = tl.AppendNode(New Object() {C_Loc.Item("1307")}, myTlNodes2)
            myTlNodes3.HasChildren = False
            myTlNodes3.Tag = "STEH_TABELLE"
          End If
          myTlNodes3 = tl.AppendNode(New Object() {C_Loc.Item("2921")}, myTlNodes2)
          myTlNodes3.HasChildren = False
          myTlNodes3.Tag = "TABELLE_ELD"
          myTlNodes2 = tl.AppendNode(New Object() {C_Loc.Item("1522")}, myTlNodes)
          myTlNodes2.HasChildren = True
          myTlNodes2.Tag = "AUFZEITKLR"
          myTlNodes3 = tl.AppendNode(New Object() {C_Loc.Item("1523")}, myTlNodes2)
          myTlNodes3.HasChildren = False
          myTlNodes3.Tag = "TABELLE_KLR"
          If lizenz("FOERDERUNG") > 0 Then
            myTlNodes2 = tl.AppendNode(New Object() {C_Loc.Item("2976")}, myTlNodes)
            myTlNodes2.HasChildren = True
            myTlNodes2.Tag = "EINST_FOERDER"
            myTlNodes3 = tl.AppendNode(New Object() {C_Loc.Item("3212")}, myTlNodes2)
            myTlNodes3.HasChildren = False
            myTlNodes3.Tag = "TABELLE_FOERDER"
          End If
          ' The EINST_FORSTPLAN parent appears with either planning licence, and each child only
          ' with its own licence. Because at least one of the two child checks passes whenever the
          ' outer check does, the parent always receives at least one child.
          If lizenz("PLAN_MASSNAHME") > 0 Or lizenz("PLAN_BETRIEB") > 0 Then
            myTlNodes2 = tl.AppendNode(New Object() {C_Loc.Item("3571")}, myTlNodes)
            myTlNodes2.HasChildren = True
            myTlNodes2.Tag = "EINST_FORSTPLAN"
            If lizenz("PLAN_BETRIEB") > 0 Then
              myTlNodes3 = tl.AppendNode(New Object() {C_Loc.Item("3572")}, myTlNodes2)
              myTlNodes3.HasChildren = False
              myTlNodes3.Tag = "TABELLE_FBW"
            End If
            If lizenz("PLAN_MASSNAHME") > 0 Then
              myTlNodes3 = tl.AppendNode(New Object() {C_Loc.Item("3573")}, myTlNodes2)
              myTlNodes3.HasChildren = False
              myTlNodes3.Tag = "TABELLE_OBRINO"
            End If
          End If
          ' The HAB settings form a parent with three fixed children, present only with the HAB
          ' licence.
          If lizenz("HAB") > 0 Then
            myTlNodes2 = tl.AppendNode(New Object() {C_Loc.Item("640")}, myTlNodes)
            myTlNodes2.HasChildren = True
            myTlNodes2.Tag = "HAB_MANAGMENT"
            myTlNodes3 = tl.AppendNode(New Object() {C_Loc.Item("641")}, myTlNodes2)
            myTlNodes3.HasChildren = False
            myTlNodes3.Tag = "CURSORSTEUERUNG"
            myTlNodes3 = tl.AppendNode(New Object() {C_Loc.Item("642")}, myTlNodes2)
            myTlNodes3.HasChildren = False
            myTlNodes3.Tag = "FOLGEFELDER"
            myTlNodes3 = tl.AppendNode(New Object() {C_Loc.Item("644")}, myTlNodes2)
            myTlNodes3.HasChildren = False
            myTlNodes3.Tag = "HAB_LOS"
          End If
          myTlNodes2 = tl.AppendNode(New Object() {C_Loc.Item("944")}, myTlNodes)
          myTlNodes2.HasChildren = False
          myTlNodes2.Tag = "GEPLANTE"
          myTlNodes2 = tl.AppendNode(New Object() {C_Loc.Item("1451")}, myTlNodes)
          myTlNodes2.HasChildren = False
          myTlNodes2.Tag = "DBSICHERN"

          myTlNodes2 = tl.AppendNode(New Object() {C_Loc.Item("2619")}, myTlNodes)
          myTlNodes2.HasChildren = False
          myTlNodes2.Tag = "DB_WARTUNG"

          tl.ExpandAll()
          With pNbcByRef.Groups.Add(New NavBarGroup(CStr(C_Loc.Item("207"))))
            .GroupStyle = NavBarGroupStyle.ControlContainer
            .ControlContainer.Height = tl.Height
            .ControlContainer.Controls.Add(tl)
            .SmallImageIndex = 20
            .LargeImageIndex = 20
            .Tag = "GR_EINSTELL"
          End With
          AddCustomNodes("GR_EINSTELL", tl)

          tl.Dock = DockStyle.Fill
        Case Else
          ' Keys without a built-in branch are looked up as user-defined groups in CUSTOM_MENU,
          ' using the row with no NODE_TAG. The key is placed inside a SQL string literal with
          ' each single quote doubled, so a key written GR_O'NE becomes 'GR_O''NE' and cannot end
          ' the literal early.
          Dim ix = Table("SELECT ID, TEXT,GROUP_TAG,NAME_IMG_16,IMG_16,NAME_IMG_32,IMG_32 , LIZENZ_ANZAHL FROM CUSTOM_MENU WHERE NODE_TAG IS NULL AND GROUP_TAG = '" & Replace(idta.Rows(i1)("TREEVIEW").ToString, "'", "''") & "'")
          ' Rows.Count converts to a Boolean here. Zero rows skip the key, and any count above
          ' zero builds the group from the first row only.
          If ix.Rows.Count Then
            tl = CreateNewTl()
            Dim myGr = pNbcByRef.Groups.Add(New NavBarGroup(ix.Rows(0)("TEXT").ToString))
            myGr.GroupStyle = NavBarGroupStyle.ControlContainer
            myGr.ControlContainer.Height = tl.Height
            myGr.ControlContainer.Controls.Add(tl)
            ' The Tag comes from GROUP_TAG, which the query matched against the key, so it equals
            ' the TREEVIEW value of this ACL_TREEVIEW row.
            myGr.Tag = ix.Rows(0)("GROUP_TAG")
            ' Index 22 is set first as the default picture. A stored image is applied only when
            ' both its name column is non-empty and its byte column is not DBNull.
            myGr.SmallImageIndex = 22
            myGr.LargeImageIndex = 22
            If ix.Rows(0)("NAME_IMG_16").ToString <> "" Then
              If Not IsDBNull(ix.Rows(0)("IMG_16")) Then
                Dim ff = CType(ix.Rows(0)("IMG_16"), Byte())
                ' The stored bytes are decoded as an image stream. Bytes in a format
                ' System.Drawing cannot read make FromStream throw.
                myGr.SmallImage = System.Drawing.Image.FromStream(New IO.MemoryStream(ff))
              End If
            End If
            If ix.Rows(0)("NAME_IMG_32").ToString <> "" Then
              If Not IsDBNull(ix.Rows(0)("IMG_32")) Then
                Dim ff32 = CType(ix.Rows(0)("IMG_32"), Byte())
                myGr.LargeImage = System.Drawing.Image.FromStream(New IO.MemoryStream(ff32))
              End If
            End If
            ' Here the tree is docked before AddCustomNodes runs, and ExpandAll is not called, so
            ' the tree keeps whatever expansion state AddCustomNodes leaves.
            tl.Dock = DockStyle.Fill
            AddCustomNodes(ix.Rows(0)("GROUP_TAG"), tl)
            If Not IsDBNull(ix.Rows(0)("LIZENZ_ANZAHL")) Then
              ' Runs only when LIZENZ_ANZAHL is set. The menu ID is passed negated, so ID 12
              ' becomes -12, together with the group tag, the count and the caption.
              LizenzAdd(ix.Rows(0)("GROUP_TAG").ToString, ix.Rows(0)("LIZENZ_ANZAHL"), ix.Rows(0)("TEXT").ToString, ix.Rows(0)("ID") * -1)
            End If
          End If
      End Select
    Next i1
    ' Set on the active group once every group exists and before EndUpdate releases the bar.
    pNbcByRef.ActiveGroup.GroupClientHeight = -1
    pNbcByRef.EndUpdate()
    ' lTreeNodes is emptied and rebuilt only after EndUpdate. It therefore reflects the groups and
    ' trees just created, including nodes added by AddCustomNodes.
    lTreeNodes.Clear()
    For i1 As Integer = 0 To pNbcByRef.Groups.Count - 1
      If pNbcByRef.Groups(i1).ControlContainer.Controls.Count > 0 Then
        For i2 As Integer = 0 To pNbcByRef.Groups(i1).ControlContainer.Controls.Count - 1
          ' Only TreeList controls are read, and any other control in a container is skipped.
          If TypeOf (pNbcByRef.Groups(i1).ControlContainer.Controls(i2)) Is TreeList Then
            Dim tc = CType(pNbcByRef.Groups(i1).ControlContainer.Controls(i2), TreeList)
            ' An exception while reading one tree is swallowed. The entries already added for that
            ' tree stay in the list, and the loop moves on to the next control.
            Try
              For Each nl In tc.GetNodeList()
                ' GetNodeList returns the tree's nodes at every level, so children are listed as
                ' well as roots. Each entry stores the text of column 0, the constant 1, the node
                ' tag and the owning group's tag.
                lTreeNodes.Add(New MyList(nl.GetDisplayText(tc.Columns(0)), 1, CStr(nl.Tag), CStr(pNbcByRef.Groups(i1).Tag)))
              Next
            Catch ex As Exception
            End Try
          End If
        Next i2
      End If
    Next i1
  End Sub
End Class
