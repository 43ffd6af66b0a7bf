' Builds the main window's navigation tree in one pass. tv_Load empties the given TreeList, adds a
' single root node, and then appends one group per ACL_TREEVIEW row, in GROUP_LDNR order. Fixed
' entries take their captions from a localisation collection keyed by number. Other entries come
' from database tables: cockpit rows, address categories, storage areas and groups, invoice and
' contract types, and free-object tables. Most groups depend on a positive C_SharedData.Lizenz
' value, and most end with AddCustomNodes2 to add user-defined entries. Each appended node gets a
' string Tag that tells apart nodes sharing a caption, and the build runs between BeginUnboundLoad
' and EndUnboundLoad.
#Region "Imports"
Imports DevExpress.XSS
Imports DevExpress.XtraBars.Docking2010.Views
Imports DevExpress.XtraGrid.Scrolling
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraTreeList.Nodes.Operations
Imports Newtonsoft.Json.Linq
Imports OpenAI
Imports LanviVo
Imports WfpLocCore
#End Region

Partial Public Class C_Main_TreeView
    ''' <summary>
    ''' tl is passed ByRef but is never reassigned; only its nodes change. A second call discards
    ''' the previous tree and rebuilds it from the current database rows and licences.
    ''' </summary>
    Public Shared Sub tv_Load(ByRef tl As TreeList)
        ' Starts a batch of unbound appends. It is paired with the EndUnboundLoad near the end of
        ' the method, so every append in between belongs to one load.
        tl.BeginUnboundLoad()
        tl.Show()
        ' Clearing first is what lets the method be called again. Without it, each call would add
        ' a second WFP root and a duplicate copy of every group under it.
        tl.Nodes.Clear()

        ' The NewNode variables are reused cursors, not fixed levels. NewNode3 always holds the
        ' current fixed group, but NewNode4 and NewNodel swap between second and third level from
        ' group to group. For example, in GR_HAB NewNodel is the HAB node and NewNode4 is its tab
        ' node. Check which variable holds the intended parent before inserting a node.
        Dim NewNode3 As TreeListNode = Nothing

        Dim NewNode As TreeListNode = Nothing
        Dim NewNode4 As TreeListNode = Nothing
        ' NewNode6 is never assigned, so it stays Nothing. The WFP node appended with it as parent
        ' therefore lands at root level.
        Dim NewNode6 As TreeListNode = Nothing
        Dim NewNodel As TreeListNode = Nothing


        ' Used only by the Case Else branch, which builds custom top-level groups.
        Dim dt_cust As DataTable

        ' Every caption below is read as Loc("number"). A Collection lookup with a string key it
        ' does not hold throws, so any key used in this method must also appear in this
        ' comma-separated list. Adding a node with a new caption key without extending the list
        ' breaks the load.
        Dim Loc As Collection = C_Loc.LoadColString(0, "17,206,18,193,212,207,208,149,210,211,225,230,231,232, 233,234,235,236,237,238,239,326,328,333,334,367,368,370, 371,372,374,375,377,378,379,413,585,586,587,588,589,580,581, 638,639,640,641,642,643,644,170,169,19,20,21,22,24,25,171,26,27,28,366,23,409, 147,722,736,737,738,811,929,938,735,941,944,940,945,977,978,1021,1182,1297,1298,1299,1300,1307,1335,1336,1372,1435,1451,1457,1458,1459,1475,1522,1523,1550,1553,1554,1555,1612,1647,1650,1651,1652,1725,1726,1727,1728,1729,1730,1731,1732,1733,1734,1735,4640,1676,1677,1679,1680,1681,1828,1842,1925,1965,2142,2176,2177,2178,2179,2180,2269,2481,2482,2619,2646,2667,2705,2729,2858,2921,2976,2977,2978,3006,3007,3008,3009,3010,3011,3012,3013,3014,3164,3212,3374,3377,3378,3379,3380,3381,3382,3501,3571,3572,3573,3604,3651,3649,3969,4234,4289,4529,4594,4595,3005,3737,3738,1737,3739,4714,4715,4716,5039,5150,1572,5182,5400", "")

        ' Single root of the tree. Every group built in the loop, including custom groups from
        ' Case Else, is appended under it.
        NewNode = tl.AppendNode(New Object() {Loc("409")}, NewNode6) 'WFP
        ' HasChildren is set by hand on each node. A group keeps True even when a data-driven loop
        ' adds nothing, for example when EINST_COCKPIT returns no rows.
        NewNode.HasChildren = True
        NewNode.Tag = "WFP"
        ' Rows with a NULL GROUP_LDNR are left out, and the ORDER BY sets the order of groups
        ' under the root. ID is selected but not read. If the same TREEVIEW value appears in two
        ' rows, that group is built twice.
        Dim dt As DataTable = DorlaVex.C_Data.Table("SELECT ID,TREEVIEW FROM ACL_TREEVIEW WHERE GROUP_LDNR IS NOT NULL ORDER BY GROUP_LDNR")

        ' With zero rows the loop body never runs, and the tree holds only the WFP root.
        For intI = 0 To dt.Rows.Count - 1

            ' The field value is an Object compared with string constants, which relies on
            ' late-bound comparison. Any value not listed here falls to Case Else and is treated
            ' as the tag of a custom group.
            Select Case dt.Rows(intI)("TREEVIEW")
                ' The cockpit group has no licence check and no AddCustomNodes2 call. Its leaves
                ' come entirely from EINST_COCKPIT.
                Case "GR_COCKPIT"
                    NewNode3 = tl.AppendNode(New Object() {Loc("2176")}, NewNode)
                    NewNode3.HasChildren = True
                    NewNode3.Tag = "GR_COCKPIT"
                    ' Lists only entries whose UNZULASSIG is 0 or NULL and whose FUR_DETAIL is 1,
                    ' ordered by LDNR.
                    Dim dtc As DataTable = DorlaVex.C_Data.Table("SELECT ID,NODE_NAME,NODE_TAG FROM EINST_COCKPIT WHERE ISNULL(UNZULASSIG,0)=0 AND ISNULL(FUR_DETAIL,0) =1 ORDER BY LDNR")
                    Dim iC As Integer = 0
                    Do While iC <= dtc.Rows.Count - 1
                        NewNode3.HasChildren = True
                        NewNode4 = tl.AppendNode(New Object() {dtc.Rows(iC)("NODE_NAME").ToString}, NewNode3)
                        NewNode4.HasChildren = False
                        ' The tag is the prefix plus NODE_TAG as stored, so NODE_TAG X1 gives
                        ' COCKPIT_X1. A NULL NODE_TAG becomes an empty string through ToString,
                        ' giving just COCKPIT_.
                        NewNode4.Tag = "COCKPIT_" & dtc.Rows(iC)("NODE_TAG").ToString
                        iC += 1
                    Loop
                    ' This only drops the local reference to the table; the table is not disposed.
                    dtc = Nothing
                Case "GR_PLAN_BETRIEB"
                    ' Lizenz is compared with > 0, so zero or a negative value hides the whole
                    ' group, including its custom entries.
                    If C_SharedData.Lizenz("PLAN_BETRIEB") > 0 Then
                        ' The group and its only fixed child share caption 3007. They differ only
                        ' by tag: GR_PLAN_BETRIEB for the group and FBW_BETRIEB for the leaf.
                        NewNode3 = tl.AppendNode(New Object() {Loc("3007")}, NewNode)
                        NewNode3.HasChildren = True
                        NewNode3.Tag = "GR_PLAN_BETRIEB"
                        NewNode4 = tl.AppendNode(New Object() {Loc("3007")}, NewNode3)
                        NewNode4.HasChildren = False
                        NewNode4.Tag = "FBW_BETRIEB"
                        ' AddCustomNodes2 runs after the fixed children, so custom entries appear
                        ' below them. Its first argument is the same string as the group's tag, a
                        ' pattern every fixed group follows.
                        AddCustomNodes2("GR_PLAN_BETRIEB", tl, NewNode3)

                    End If
                Case "GR_PLAN_MASSNAHME"
                    If C_SharedData.Lizenz("PLAN_MASSNAHME") > 0 Then
                        ' This group has two subtrees: OBRINO_MASSNAHME with six leaves, then
                        ' OBRINO_TAB with five. The group and its first child share caption 3008.
                        NewNode3 = tl.AppendNode(New Object() {Loc("3008")}, NewNode)
                        NewNode3.HasChildren = True
                        NewNode3.Tag = "GR_PLAN_MASSNAHME"
                        NewNode4 = tl.AppendNode(New Object() {Loc("3008")}, NewNode3)
                        NewNode4.HasChildren = True
                        NewNode4.Tag = "OBRINO_MASSNAHME"
                        ' NewNodel is overwritten for each leaf. Each assignment only configures
                        ' the node just appended, which stays in the tree through its parent
                        ' NewNode4.
                        NewNodel = tl.AppendNode(New Object() {Loc("3009")}, NewNode4)
                        NewNodel.HasChildren = False
                        NewNodel.Tag = "OBRINO_FLACHE"
                        NewNodel = tl.AppendNode(New Object() {Loc("3010")}, NewNode4)
                        NewNodel.HasChildren = False
                        NewNodel.Tag = "OBRINO_HOLZEINSCHLAG"
                        NewNodel = tl.AppendNode(New Object() {Loc("3011")}, NewNode4)
                        NewNodel.HasChildren = False
                        NewNodel.Tag = "OBRINO_PFLEGE"
                        NewNodel = tl.AppendNode(New Object() {Loc("3012")}, NewNode4)
                        NewNodel.HasChildren = False
                        NewNodel.Tag = "OBRINO_PFLANZUNG"
                        NewNodel = tl.AppendNode(New Object() {Loc("3013")}, NewNode4)
                        NewNodel.HasChildren = False
                        NewNodel.Tag = "OBRINO_KAEFER"
                        NewNodel = tl.AppendNode(New Object() {Loc("3014")}, NewNode4)
                        NewNodel.HasChildren = False
                        NewNodel.Tag = "OBRINO_SONSTIGES"

                        ' Reassigning NewNode4 here makes the following leaves children of the new
                        ' OBRINO_TAB node instead of OBRINO_MASSNAHME.
                        NewNode4 = tl.AppendNode(New Object() {Loc("147")}, NewNode3)
                        NewNode4.HasChildren = True
                        NewNode4.Tag = "OBRINO_TAB"
                        NewNodel = tl.AppendNode(New Object() {Loc("3005")}, NewNode4)
                        NewNodel.HasChildren = False
                        NewNodel.Tag = "OBRINO_TAB_MASSNAHME"
                        NewNodel = tl.AppendNode(New Object() {Loc("3737")}, NewNode4)
                        NewNodel.HasChildren = False
                        NewNodel.Tag = "OBRINO_TAB_AUSSCHREIBUNG"
                        NewNodel = tl.AppendNode(New Object() {Loc("3738")}, NewNode4)
                        NewNodel.HasChildren = False
                        NewNodel.Tag = "OBRINO_TAB_ARBEITSAUFTRAG"
                        NewNodel = tl.AppendNode(New Object() {Loc("1737")}, NewNode4)
                        NewNodel.HasChildren = False
                        NewNodel.Tag = "OBRINO_TAB_AUFTRAG"
                        NewNodel = tl.AppendNode(New Object() {Loc("3739")}, NewNode4)
                        NewNodel.HasChildren = False
                        NewNodel.Tag = "OBRINO_TAB_VOLLZUG"

                        AddCustomNodes2("GR_PLAN_MASSNAHME", tl, NewNode3)
                    End If
                Case "GR_AUFTRAGS"
                    ' The AUFTRAGS licence gates the whole order group: AUFTRAGE and TERMINPLAN
                    ' leaves, then the tab subtree, then custom entries.
                    If C_SharedData.Lizenz("AUFTRAGS") > 0 Then
                        'AUFTRAEGE
                        NewNode3 = tl.AppendNode(New Object() {Loc("1553")}, NewNode)
                        NewNode3.HasChildren = True
                        NewNode3.Tag = "GR_AUFTRAGS"
                        ' AUFTRAGE and TERMINPLAN are plain leaves of the group. They are added
                        ' before the tab node, so they are listed above it.
                        NewNode4 = tl.AppendNode(New Object() {Loc("1554")}, NewNode3)
                        NewNode4.HasChildren = False
                        NewNode4.Tag = "AUFTRAGE"

                        NewNode4 = tl.AppendNode(New Object() {Loc("1555")}, NewNode3) 'TERMINPLAN
                        NewNode4.HasChildren = False
                        NewNode4.Tag = "TERMINPLAN"

                        ' Caption 147 is shared by the OBRINO, AUFTRAG, ADR and HAB tab nodes; they
                        ' are told apart only by their tags.
                        NewNode4 = tl.AppendNode(New Object() {Loc("147")}, NewNode3)
                        NewNode4.HasChildren = True
                        NewNode4.Tag = "AUFTRAG_TAB"
                        ' The tab leaves appear in the order of these calls. A new tab inserted
                        ' between two calls shows up between those two entries.
                        NewNodel = tl.AppendNode(New Object() {Loc("1725")}, NewNode4) 'ANFRAGE
                        NewNodel.HasChildren = False
                        NewNodel.Tag = "AUFTRAG_TAB_ANFRAGE"
                        NewNodel = tl.AppendNode(New Object() {Loc("4640")}, NewNode4) ' ANGEBOTE
                        NewNodel.HasChildren = False
                        NewNodel.Tag = "AUFTRAG_TAB_ANGEBOTE"
                        NewNodel = tl.AppendNode(New Object() {Loc("1726")}, NewNode4) 'KALKULATION
                        NewNodel.HasChildren = False
                        NewNodel.Tag = "AUFTRAG_TAB_KALK"

                        NewNodel = tl.AppendNode(New Object() {Loc("1727")}, NewNode4) 'ANGEBOT
                        NewNodel.HasChildren = False
                        NewNodel.Tag = "AUFTRAG_TAB_ANGEBOT"
                        NewNodel = tl.AppendNode(New Object() {Loc("1728")}, NewNode4)  'BESTELLUNG
                        NewNodel.HasChildren = False
                        NewNodel.Tag = "AUFTRAG_TAB_BESTAT"
                        NewNodel = tl.AppendNode(New Object() {Loc("1729")}, NewNode4)  'ABWICKLUNG
                        NewNodel.HasChildren = False
                        NewNodel.Tag = "AUFTRAG_TAB_ABWICK"
                        ' This leaf reuses caption 586, which the GR_HAB group also uses for its
                        ' HAB node. Only the tag AUFTRAG_TAB_HAB tells the two apart.
                        NewNodel = tl.AppendNode(New Object() {Loc("586")}, NewNode4)
                        NewNodel.HasChildren = False
                        NewNodel.Tag = "AUFTRAG_TAB_HAB"
                        NewNodel = tl.AppendNode(New Object() {Loc("1730")}, NewNode4) 'ABNAHME
                        NewNodel.HasChildren = False
                        NewNodel.Tag = "AUFTRAG_TAB_ABNAHME"
                        NewNodel = tl.AppendNode(New Object() {Loc("1731")}, NewNode4) 'ABRECHNUNG
                        NewNodel.HasChildren = False
                        NewNodel.Tag = "AUFTRAG_TAB_ABRECH"
                        NewNodel = tl.AppendNode(New Object() {Loc("1732")}, NewNode4)  'JOURNALE
                        NewNodel.HasChildren = False
                        NewNodel.Tag = "AUFTRAG_TAB_JOURNALE"
                        NewNodel = tl.AppendNode(New Object() {Loc("1733")}, NewNode4)  'DOKUMENTE
                        NewNodel.HasChildren = False
                        NewNodel.Tag = "AUFTRAG_TAB_DOK"
                        NewNodel = tl.AppendNode(New Object() {Loc("1734")}, NewNode4) 'GARANTIE
                        NewNodel.HasChildren = False
                        NewNodel.Tag = "AUFTRAG_TAB_GARANTIE"
                        NewNodel = tl.AppendNode(New Object() {Loc("1735")}, NewNode4)  'INFORMATION
                        NewNodel.HasChildren = False
                        NewNodel.Tag = "AUFTRAG_TAB_INFO"

                        AddCustomNodes2("GR_AUFTRAGS", tl, NewNode3)
                    End If

                ' Address management has no licence check, so it is built whenever ACL_TREEVIEW
                ' lists GR_ADR with a GROUP_LDNR.
                Case "GR_ADR"
                    'ADRESSVERWALTUNG
                    NewNode3 = tl.AppendNode(New Object() {Loc("206")}, NewNode)
                    NewNode3.HasChildren = True
                    NewNode3.Tag = "GR_ADR"
                    ' ADR holds one leaf per address category, followed by the ADR_TAB subtree.
                    NewNode4 = tl.AppendNode(New Object() {Loc("18")}, NewNode3)
                    NewNode4.HasChildren = True
                    NewNode4.Tag = "ADR"
                    ' Adds one leaf per address category whose UNZULASSIG is 0 or NULL, in LDNR
                    ' order. LANG is the caption and TYP is the tag suffix, so TYP 3 gives ADR_3
                    ' and a NULL TYP gives ADR_.
                    Dim dtADR As DataTable = DorlaVex.C_Data.Table("SELECT LANG,TYP FROM T_KAT_ADRESS WHERE ISNULL(UNZULASSIG,0)=0 ORDER BY LDNR")

                    Dim iA As Integer = 0
                    Do While iA <= dtADR.Rows.Count - 1
                        NewNodel = tl.AppendNode(New Object() {dtADR.Rows(iA)("LANG").ToString}, NewNode4)
                        NewNodel.HasChildren = False
                        NewNodel.Tag = "ADR_" & dtADR.Rows(iA)("TYP").ToString
                        iA += 1
                    Loop
                    dtADR = Nothing
                    ' ADR_TAB is appended after the category loop, so it always comes after every
                    ' category leaf under ADR.
                    NewNodel = tl.AppendNode(New Object() {Loc("147")}, NewNode4)
                    NewNodel.HasChildren = True
                    NewNodel.Tag = "ADR_TAB"
                    ' Node1 to Node15_4 are locals that only configure each leaf once. Their names
                    ' do not affect the tree; the call order fixes the displayed order.
                    Dim Node1 = tl.AppendNode(New Object() {Loc("170")}, NewNodel) 'ADRESSE()
                    Node1.HasChildren = False
                    Node1.Tag = "ADR_TAB_ADRESSE1"
                    Dim Node2 = tl.AppendNode(New Object() {Loc("169")}, NewNodel) 'ADRESSE(2)
                    Node2.HasChildren = False
                    Node2.Tag = "ADR_TAB_ADRESSE2"

                    Dim Node3 = tl.AppendNode(New Object() {Loc("1372")}, NewNodel) 'ADRESSE(3)
                    Node3.HasChildren = False
                    Node3.Tag = "ADR_TAB_ADRESSE3"
                    Dim Node4 = tl.AppendNode(New Object() {Loc("19")}, NewNodel) 'ANSPRECHPARTNER
                    Node4.HasChildren = False
                    Node4.Tag = "ADR_TAB_ANSPRECH"
                    Dim Node5 = tl.AppendNode(New Object() {Loc("1021")}, NewNodel) 'ZUGEORD
                    Node5.HasChildren = False
                    Node5.Tag = "ADR_TAB_ZUGEORD"
                    Dim Node6 = tl.AppendNode(New Object() {Loc("20")}, NewNodel) 'BANK
                    Node6.HasChildren = False
                    Node6.Tag = "ADR_TAB_BANK"
                    Dim Node7 = tl.AppendNode(New Object() {Loc("21")}, NewNodel)   'KATEGORIE
                    Node7.HasChildren = False
                    Node7.Tag = "ADR_TAB_KATEGORIE"

                    Dim Node8 = tl.AppendNode(New Object() {Loc("22")}, NewNodel) 'KOPPELDATEN
                    Node8.HasChildren = False
                    Node8.Tag = "ADR_TAB_WALDB"

                    Dim Node9 = tl.AppendNode(New Object() {Loc("24")}, NewNodel)   'ZERT
                    Node9.HasChildren = False
                    Node9.Tag = "ADR_TAB_ZERT"

                    ' The EUDR tab sits between ZERT and BEITRAEGE because of where this call is
                    ' placed.
                    Dim Node9_1 = tl.AppendNode(New Object() {Loc("4595")}, NewNodel)   'EUDR
                    Node9_1.HasChildren = False
                    Node9_1.Tag = "ADR_TAB_EUDR"


                    Dim Node10 = tl.AppendNode(New Object() {Loc("25")}, NewNodel)  'BEITRAEGE
                    Node10.HasChildren = False
                    Node10.Tag = "ADR_TAB_BEITRAGE"

                    Dim Node11 = tl.AppendNode(New Object() {Loc("171")}, NewNodel) 'GEBUEHREN
                    Node11.HasChildren = False
                    Node11.Tag = "ADR_TAB_GEBUHREN"
                    Dim Node12 = tl.AppendNode(New Object() {Loc("26")}, NewNodel)  'JOURNAL
                    Node12.HasChildren = False
                    Node12.Tag = "ADR_TAB_JOURNAL"
                    Dim Node13 = tl.AppendNode(New Object() {Loc("27")}, NewNodel)  'DOKUMENTE
                    Node13.HasChildren = False
                    Node13.Tag = "ADR_TAB_DOKUMENTE"
                    Dim Node14 = tl.AppendNode(New Object() {Loc("28")}, NewNodel)  'BELEGE
                    Node14.HasChildren = False
                    Node14.Tag = "ADR_TAB_BELEGE"
                    Dim Node14_2 = tl.AppendNode(New Object() {Loc("366")}, NewNodel)  'GEMARKUNG
                    Node14_2.HasChildren = False
                    Node14_2.Tag = "ADR_TAB_GEMARKUNG"
                    Dim Node15 = tl.AppendNode(New Object() {Loc("23")}, NewNodel)  'QUASATOR
                    Node15.HasChildren = False
                    Node15.Tag = "ADR_TAB_QUASATOR"

                    Dim Node15_1 = tl.AppendNode(New Object() {Loc("1612")}, NewNodel)  'LOHNSATZ
                    Node15_1.HasChildren = False
                    Node15_1.Tag = "ADR_TAB_LOHN"

                    Dim Node15_2 = tl.AppendNode(New Object() {Loc("5400")}, NewNodel)  'FHPMAIL 
                    Node15_2.HasChildren = False
                    Node15_2.Tag = "ADR_TAB_FHPMAIL"

                    Dim Node15_3 = tl.AppendNode(New Object() {Loc("2142")}, NewNodel)  'LAEGER 
                    Node15_3.HasChildren = False
                    Node15_3.Tag = "ADR_TAB_LAGER"


                    ' Caption 2976 is also used for the GR_FOERDER group and the EINST_FOERDER
                    ' node. Only the tag ADR_TAB_FORDER identifies this leaf.
                    Dim Node15_4 = tl.AppendNode(New Object() {Loc("2976")}, NewNodel)  'Fördermittel 
                    Node15_4.HasChildren = False
                    Node15_4.Tag = "ADR_TAB_FORDER"


                    ' From here the nodes go back under the group NewNode3, after the whole ADR
                    ' subtree, not under ADR.
                    NewNodel = tl.AppendNode(New Object() {Loc("3164")}, NewNode3)  'ALLE ZUSAMMEN
                    NewNodel.HasChildren = False
                    NewNodel.Tag = "ADR_ALL"

                    NewNodel = tl.AppendNode(New Object() {Loc("811")}, NewNode3)  'ADR_SERVICE
                    NewNodel.HasChildren = False
                    NewNodel.Tag = "ADR_SERVICE"

                    NewNodel = tl.AppendNode(New Object() {Loc("929")}, NewNode3)  'TERMINVERWALTUNG
                    NewNodel.HasChildren = False
                    NewNodel.Tag = "CALENDAR"

                    NewNodel = tl.AppendNode(New Object() {Loc("3501")}, NewNode3)  'DOKUMENTE_EXTERN
                    NewNodel.HasChildren = False
                    NewNodel.Tag = "DOK_OFFICE"

                    NewNodel = tl.AppendNode(New Object() {Loc("737")}, NewNode3)  'ADR_INTERN
                    NewNodel.HasChildren = False
                    NewNodel.Tag = "AIZ"


                    ' Custom entries for GR_ADR follow the five fixed group-level leaves ADR_ALL,
                    ' ADR_SERVICE, CALENDAR, DOK_OFFICE and AIZ.
                    AddCustomNodes2("GR_ADR", tl, NewNode3)
                Case "GR_STEH"
                    If C_SharedData.Lizenz("STEH") > 0 Then
                        'STEH
                        NewNode3 = tl.AppendNode(New Object() {Loc("1297")}, NewNode)
                        NewNode3.HasChildren = True
                        NewNode3.Tag = "GR_STEH"
                        NewNode4 = tl.AppendNode(New Object() {Loc("1298")}, NewNode3)
                        NewNode4.HasChildren = True
                        NewNode4.Tag = "STEH_KOMM"
                        NewNodel = tl.AppendNode(New Object() {Loc("1335")}, NewNode4)
                        NewNodel.HasChildren = False
                        NewNodel.Tag = "STEHIMPAPR"
                        NewNodel = tl.AppendNode(New Object() {Loc("1336")}, NewNode4)
                        NewNodel.HasChildren = False
                        NewNodel.Tag = "STEHEXPREC"
                        NewNode4 = tl.AppendNode(New Object() {Loc("1299")}, NewNode3)
                        NewNode4.HasChildren = False
                        NewNode4.Tag = "STEH"
                        NewNode4 = tl.AppendNode(New Object() {Loc("1300")}, NewNode3)
                        NewNode4.HasChildren = False
                        NewNode4.Tag = "SIZ"

                        AddCustomNodes2("GR_STEH", tl, NewNode3)
                    End If
                Case "GR_FOERDER"
                    ' The licence key FOERDERUNG differs from the group tag GR_FOERDER. The same
                    ' key also gates the EINST_FOERDER branch inside GR_EINSTELL.
                    If C_SharedData.Lizenz("FOERDERUNG") > 0 Then

                        NewNode3 = tl.AppendNode(New Object() {Loc("2976")}, NewNode)  'Fördermittel
                        NewNode3.HasChildren = True
                        NewNode3.Tag = "GR_FOERDER"
                        ' Both leaves hang directly under the group, so the group has two fixed
                        ' entries before any custom ones.
                        NewNode4 = tl.AppendNode(New Object() {Loc("2977")}, NewNode3)  'LeisteFörderung
                        NewNode4.HasChildren = False
                        NewNode4.Tag = "LEIST_FOERDER"

                        NewNode4 = tl.AppendNode(New Object() {Loc("2978")}, NewNode3)
                        NewNode4.HasChildren = False
                        NewNode4.Tag = "IZ_FOERDER"
                        AddCustomNodes2("GR_FOERDER", tl, NewNode3)
                    End If
                Case "GR_LAGER"
                    If C_SharedData.Lizenz("LAGER") > 0 Then
                        ' Storage areas and their groups are read from the database, not
                        ' hard-coded.
                        NewNode3 = tl.AppendNode(New Object() {Loc("3969")}, NewNode)  'Lagerverwaltung
                        NewNode3.HasChildren = True
                        NewNode3.Tag = "GR_LAGER"
                        ' The LEFT JOIN returns one row per storage group. An area without usable
                        ' groups returns a single row whose group columns are NULL. Groups marked
                        ' UNZULASSIG are excluded in the join condition, so they do not remove
                        ' their area. Captions fall back from BEZEICHNUNG_TREE to LANG to KURZ.
                        ' Ordering by area LDNR and then area ID keeps the rows of one area
                        ' together, which the loop depends on.
                        Dim dtL As DataTable = DorlaVex.C_Data.Table("SELECT T_LAGERBEREICH.ID ID_T_LAGERBEREICH,ISNULL(ISNULL(T_LAGERBEREICH.BEZEICHNUNG_TREE,T_LAGERBEREICH.LANG),T_LAGERBEREICH.KURZ) LAGERBEREICH,T_LAGERGRUPPE.ID ID_T_LAGERGRUPPE,ISNULL(ISNULL(T_LAGERGRUPPE.BEZEICHNUNG_TREE,T_LAGERGRUPPE.LANG),T_LAGERGRUPPE.KURZ) LAGERGRUPPE FROM T_LAGERBEREICH LEFT JOIN T_LAGERGRUPPE ON T_LAGERGRUPPE.ID_T_LAGERBEREICH = T_LAGERBEREICH.ID AND T_LAGERGRUPPE.UNZULASSIG = 0 WHERE T_LAGERBEREICH.UNZULASSIG = 0 ORDER BY T_LAGERBEREICH.LDNR,T_LAGERBEREICH.ID,T_LAGERGRUPPE.LDNR")
                        Dim iL As Integer = 0
                        Do While iL <= dtL.Rows.Count - 1
                            ' A new area node starts only when the area ID differs from the
                            ' previous row's. For example, rows (area 1, group 10), (area 1, group
                            ' 11), (area 2, NULL) give area 1 with groups 10 and 11, then area 2
                            ' with no children. If one area's rows were not adjacent, that area
                            ' would appear twice.
                            If iL = 0 OrElse dtL.Rows(iL)("ID_T_LAGERBEREICH").ToString <> dtL.Rows(iL - 1)("ID_T_LAGERBEREICH").ToString Then
                                NewNode4 = tl.AppendNode(New Object() {dtL.Rows(iL)("LAGERBEREICH").ToString}, NewNode3)
                                ' A NULL group ID becomes an empty string through ToString, so an
                                ' area without groups gets HasChildren False.
                                NewNode4.HasChildren = If(dtL.Rows(iL)("ID_T_LAGERGRUPPE").ToString <> "", True, False)
                                ' No separator is inserted, so area ID 5 gives the tag
                                ' LAGER_BEREICH5.
                                NewNode4.Tag = "LAGER_BEREICH" & dtL.Rows(iL)("ID_T_LAGERBEREICH").ToString
                            End If
                            If dtL.Rows(iL)("ID_T_LAGERGRUPPE").ToString <> "" Then
                                ' A group row attaches to NewNode4, the area node created most
                                ' recently. This puts it under the right area only because rows
                                ' arrive grouped by area.
                                NewNodel = tl.AppendNode(New Object() {dtL.Rows(iL)("LAGERGRUPPE").ToString}, NewNode4)
                                NewNodel.HasChildren = False
                                ' Group ID 12 gives LAGER_GRUPPE12, again with no separator.
                                NewNodel.Tag = "LAGER_GRUPPE" & dtL.Rows(iL)("ID_T_LAGERGRUPPE").ToString
                            End If
                            iL += 1
                        Loop
                        dtL = Nothing
                        AddCustomNodes2("GR_LAGER", tl, NewNode3)

                    End If
                Case "GR_HOLZLAGER"
                    ' Wood storage uses the same LAGER licence as GR_LAGER. It builds its areas
                    ' and groups the same way from the T_HOLZLAGERBEREICH and T_HOLZLAGERGRUPPE
                    ' tables.
                    If C_SharedData.Lizenz("LAGER") > 0 Then
                        NewNode3 = tl.AppendNode(New Object() {Loc("5039")}, NewNode)  'Holz-Lagerverwaltung
                        NewNode3.HasChildren = True
                        NewNode3.Tag = "GR_HOLZLAGER"
                        ' Captions fall back from LANG to KURZ. As above, area LDNR and ID order
                        ' keeps each area's rows together.
                        Dim dtL As DataTable = DorlaVex.C_Data.Table("SELECT T_HOLZLAGERBEREICH.ID ID_T_HOLZLAGERBEREICH,ISNULL(ISNULL(T_HOLZLAGERBEREICH.LANG,T_HOLZLAGERBEREICH.LANG),T_HOLZLAGERBEREICH.KURZ) HOLZLAGERBEREICH,T_HOLZLAGERGRUPPE.ID ID_T_HOLZLAGERGRUPPE,ISNULL(ISNULL(T_HOLZLAGERGRUPPE.LANG,T_HOLZLAGERGRUPPE.LANG),T_HOLZLAGERGRUPPE.KURZ) HOLZLAGERGRUPPE FROM T_HOLZLAGERBEREICH LEFT JOIN T_HOLZLAGERGRUPPE ON T_HOLZLAGERGRUPPE.ID_T_HOLZLAGERBEREICH = T_HOLZLAGERBEREICH.ID AND T_HOLZLAGERGRUPPE.UNZULASSIG = 0 WHERE T_HOLZLAGERBEREICH.UNZULASSIG = 0 ORDER BY T_HOLZLAGERBEREICH.LDNR,T_HOLZLAGERBEREICH.ID,T_HOLZLAGERGRUPPE.LDNR")
                        Dim iL As Integer = 0
                        Do While iL <= dtL.Rows.Count - 1
                            ' A change of ID_T_HOLZLAGERBEREICH from the previous row starts a new
                            ' area node. Area 7 gets the tag HOLZLAGER_BEREICH7.
                            If iL = 0 OrElse dtL.Rows(iL)("ID_T_HOLZLAGERBEREICH").ToString <> dtL.Rows(iL - 1)("ID_T_HOLZLAGERBEREICH").ToString Then
                                NewNode4 = tl.AppendNode(New Object() {dtL.Rows(iL)("HOLZLAGERBEREICH").ToString}, NewNode3)
                                NewNode4.HasChildren = If(dtL.Rows(iL)("ID_T_HOLZLAGERGRUPPE").ToString <> "", True, False)
                                NewNode4.Tag = "HOLZLAGER_BEREICH" & dtL.Rows(iL)("ID_T_HOLZLAGERBEREICH").ToString
                            End If
                            If dtL.Rows(iL)("ID_T_HOLZLAGERGRUPPE").ToString <> "" Then
                                NewNodel = tl.AppendNode(New Object() {dtL.Rows(iL)("HOLZLAGERGRUPPE").ToString}, NewNode4)
                                NewNodel.HasChildren = False
                                ' Group 20 under any area gets the tag HOLZLAGER_GRUPPE20, so
                                ' group tags are unique only as far as the group IDs are.
                                NewNodel.Tag = "HOLZLAGER_GRUPPE" & dtL.Rows(iL)("ID_T_HOLZLAGERGRUPPE").ToString
                            End If
                            iL += 1
                        Loop
                        dtL = Nothing
                        AddCustomNodes2("GR_HOLZLAGER", tl, NewNode3)
                    End If
                Case "GR_HAB"
                    If C_SharedData.Lizenz("HAB") > 0 Then
                        ' The HAB group's children are, in order: HAB with its tab subtree,
                        ' LOSVORGABE if enabled, BM, HIZ, then custom entries.
                        NewNode3 = tl.AppendNode(New Object() {Loc("585")}, NewNode)   'HEIMISCH_ABSATZ
                        NewNode3.HasChildren = True
                        NewNode3.Tag = "GR_HAB"

                        ' Here NewNodel is the HAB node and NewNode4 below is its tab node, the
                        ' reverse of the variable roles in GR_AUFTRAGS.
                        NewNodel = tl.AppendNode(New Object() {Loc("586")}, NewNode3) 'HABMANAGER
                        NewNodel.HasChildren = True
                        NewNodel.Tag = "HAB"

                        NewNode4 = tl.AppendNode(New Object() {Loc("147")}, NewNodel)
                        NewNode4.HasChildren = True
                        NewNode4.Tag = "HAB_TAB"

                        ' The two tab leaves use local variables and hang under HAB_TAB.
                        Dim HABLos = tl.AppendNode(New Object() {Loc("580")}, NewNode4) 'HAB-LOS
                        HABLos.HasChildren = False
                        HABLos.Tag = "HAB_TAB_LOS"
                        Dim HABPolter = tl.AppendNode(New Object() {Loc("581")}, NewNode4) 'HAB-POLTER
                        HABPolter.HasChildren = False
                        HABPolter.Tag = "HAB_TAB_POLTER"

                        ' The value from C_Optionen.GetNumber is itself the If condition. If it is
                        ' numeric, VB converts it so any nonzero value shows the LOSVORGABE node,
                        ' placed between HAB and BM.
                        If C_Optionen.GetNumber("LOSVORGABE_VERWENDEN") Then
                            NewNodel = tl.AppendNode(New Object() {Loc("2646")}, NewNode3) 'LOSVORGABE
                            NewNodel.HasChildren = False
                            NewNodel.Tag = "LOSVORGABE"
                        End If

                        NewNodel = tl.AppendNode(New Object() {Loc("1842")}, NewNode3) 'BM
                        NewNodel.HasChildren = False
                        NewNodel.Tag = "BM"

                        ' HIZ is flagged as having children and gets exactly one, the HIZ_AI leaf.
                        NewNodel = tl.AppendNode(New Object() {Loc("736")}, NewNode3)
                        NewNodel.HasChildren = True
                        NewNodel.Tag = "HIZ"
                        Dim HIZ_AI = tl.AppendNode(New Object() {Loc("5150")}, NewNodel) 'AI 
                        HIZ_AI.HasChildren = False
                        HIZ_AI.Tag = "HIZ_AI"


                        AddCustomNodes2("GR_HAB", tl, NewNode3)
                    End If
                Case "GR_VERM" 'GROUP_LDNR 5 VERMARKTUNG UND FAKTURIERUNG
                    ' The group node is added without any licence check. With neither RECHFA nor
                    ' RECHFA_ABR it stays empty, and AddCustomNodes2 for GR_VERM runs only inside
                    ' the second licence branch.
                    NewNode3 = tl.AppendNode(New Object() {Loc("722")}, NewNode)
                    NewNode3.HasChildren = True
                    NewNode3.Tag = "GR_VERM"
                    If C_SharedData.Lizenz("RECHFA") > 0 Then
                        NewNodel = tl.AppendNode(New Object() {Loc("1925")}, NewNode3) 'ANGEBOT
                        NewNodel.HasChildren = True
                        NewNodel.Tag = "ANGEBOT"
                        ' Offer types are address categories flagged both IST_RECHNUNG and
                        ' IST_AUSGANGSRECHNUNG. The caption falls back from BEZEICHNUNG_ANGEBOT to
                        ' LANG to KURZ, and each leaf is tagged ANGEBOTFA_ plus TYP.
                        Dim dtADR As DataTable = DorlaVex.C_Data.Table("SELECT ISNULL(ISNULL(BEZEICHNUNG_ANGEBOT,LANG),KURZ) AS LANG,TYP FROM T_KAT_ADRESS WHERE ISNULL(UNZULASSIG,0)=0 AND ISNULL(IST_RECHNUNG,0)=1 AND ISNULL(IST_AUSGANGSRECHNUNG,0) =1 ORDER BY LDNR")
                        Dim iA As Integer = 0
                        Do While iA <= dtADR.Rows.Count - 1
                            NewNode4 = tl.AppendNode(New Object() {dtADR.Rows(iA)("LANG").ToString}, NewNodel)
                            NewNode4.HasChildren = False
                            NewNode4.Tag = "ANGEBOTFA_" & dtADR.Rows(iA)("TYP").ToString
                            iA += 1
                        Loop
                        dtADR = Nothing


                    End If

                    ' The invoice branch opens with either licence. Which invoice types it then
                    ' lists depends on which of the two licences is present.
                    If (C_SharedData.Lizenz("RECHFA") > 0) Or (C_SharedData.Lizenz("RECHFA_ABR") > 0) Then

                        NewNodel = tl.AppendNode(New Object() {Loc("938")}, NewNode3) 'RechnungsNew
                        NewNodel.HasChildren = True
                        NewNodel.Tag = "RECHNUNG"

                        ' Both licence flags are read once before the loop, so rows are split
                        ' without further lookups.
                        Dim boRECHFA_ABR As Boolean = C_SharedData.Lizenz("RECHFA_ABR") > 0
                        Dim boRECHFA As Boolean = C_SharedData.Lizenz("RECHFA") > 0
                        ' ISNULL(IST_AUSGANGSRECHNUNG,0) makes the column non-NULL, so the
                        ' comparison with True below never meets DBNull. Captions fall back from
                        ' BEZEICHNUNG_RECH to LANG to KURZ.
                        Dim dtADR As DataTable = DorlaVex.C_Data.Table("SELECT ISNULL(ISNULL(BEZEICHNUNG_RECH,LANG),KURZ) AS LANG,TYP , ISNULL(IST_AUSGANGSRECHNUNG,0) AS IST_AUSGANGSRECHNUNG FROM T_KAT_ADRESS WHERE ISNULL(UNZULASSIG,0)=0 AND ISNULL(IST_RECHNUNG,0)=1 ORDER BY LDNR")
                        Dim iA As Integer = 0
                        Do While iA <= dtADR.Rows.Count - 1
                            ' Outgoing types (flag set) are listed only with RECHFA, and the
                            ' others only with RECHFA_ABR. For example, with RECHFA_ABR alone, a
                            ' type with flag 0 is listed and a type with flag 1 is skipped. Both
                            ' branches produce the same tag form, RECHFA_ plus TYP.
                            If dtADR.Rows(iA)("IST_AUSGANGSRECHNUNG") = True Then
                                If boRECHFA Then
                                    NewNode4 = tl.AppendNode(New Object() {dtADR.Rows(iA)("LANG").ToString}, NewNodel)
                                    NewNode4.HasChildren = False
                                    NewNode4.Tag = "RECHFA_" & dtADR.Rows(iA)("TYP").ToString
                                End If
                            Else
                                If boRECHFA_ABR Then
                                    NewNode4 = tl.AppendNode(New Object() {dtADR.Rows(iA)("LANG").ToString}, NewNodel)
                                    NewNode4.HasChildren = False
                                    NewNode4.Tag = "RECHFA_" & dtADR.Rows(iA)("TYP").ToString
                                End If

                            End If

                            iA += 1
                        Loop
                        dtADR = Nothing


                        ' RECHNUNG_JOURNAL and VIZ are siblings of RECHNUNG under the group, added
                        ' after every invoice type.
                        NewNodel = tl.AppendNode(New Object() {Loc("1475")}, NewNode3) 'Rechnungsliste
                        NewNodel.HasChildren = False
                        NewNodel.Tag = "RECHNUNG_JOURNAL"


                        NewNodel = tl.AppendNode(New Object() {Loc("738")}, NewNode3)  'VERMARKTUNGSINFORMATION
                        NewNodel.HasChildren = False
                        NewNodel.Tag = "VIZ"

                        AddCustomNodes2("GR_VERM", tl, NewNode3)
                    End If

                    'BELEGE
                Case "GR_BELEGE"
                    If C_SharedData.Lizenz("BELEG") > 0 Then
                        NewNode3 = tl.AppendNode(New Object() {Loc("1679")}, NewNode)
                        NewNode3.HasChildren = True
                        NewNode3.Tag = "GR_BELEGE"

                        ' BELEGE and BIZ sit directly under the group, followed by custom entries.
                        NewNodel = tl.AppendNode(New Object() {Loc("1680")}, NewNode3) 'BELEGE
                        NewNodel.HasChildren = False
                        NewNodel.Tag = "BELEGE"

                        NewNodel = tl.AppendNode(New Object() {Loc("1681")}, NewNode3) 'BELEGINFORMATIONEN
                        NewNodel.HasChildren = True
                        NewNodel.Tag = "BIZ"
                        AddCustomNodes2("GR_BELEGE", tl, NewNode3)
                    End If
                    'VERTRÄGE
                Case "GR_VERTRAGE"
                    ' The group appears with any one of three licences. The WPF leaf and the
                    ' HOLZVERTRAG branch are then checked separately, so WPF alone gives a group
                    ' holding only WALDPFLEGEVERTRAGE plus custom entries.
                    If C_SharedData.Lizenz("WPF") > 0 Or C_SharedData.Lizenz("HOLZVERTRAGE_ABR") > 0 Or C_SharedData.Lizenz("HOLZVERTRAGE") > 0 Then
                        NewNode3 = tl.AppendNode(New Object() {Loc("334")}, NewNode)
                        NewNode3.HasChildren = True
                        NewNode3.Tag = "GR_VERTRAGE"
                        If C_SharedData.Lizenz("WPF") > 0 Then
                            NewNodel = tl.AppendNode(New Object() {Loc("333")}, NewNode3) 'WALDPFLEGEVERTRAG 
                            NewNodel.HasChildren = False
                            NewNodel.Tag = "WALDPFLEGEVERTRAGE"
                        End If


                        Dim boHV_ABR As Boolean = C_SharedData.Lizenz("HOLZVERTRAGE_ABR") > 0
                        Dim boHV As Boolean = C_SharedData.Lizenz("HOLZVERTRAGE") > 0
                        ' The contract branch opens with either contract licence, mirroring the
                        ' invoice split in GR_VERM.
                        If boHV_ABR Or boHV Then


                            NewNodel = tl.AppendNode(New Object() {Loc("945")}, NewNode3) 'HOLZVERTRAG
                            NewNodel.HasChildren = True
                            NewNodel.Tag = "HOLZVERTRAG"


                            ' Uses the same category selection as the invoice list, with captions
                            ' falling back from BEZEICHNUNG_VERTRAG to LANG to KURZ. Outgoing
                            ' types need HOLZVERTRAGE, and the others need HOLZVERTRAGE_ABR.
                            Dim dtADR As DataTable = DorlaVex.C_Data.Table("SELECT ISNULL(ISNULL(BEZEICHNUNG_VERTRAG,LANG),KURZ) AS LANG,TYP,  ISNULL(IST_AUSGANGSRECHNUNG,0) AS IST_AUSGANGSRECHNUNG  FROM T_KAT_ADRESS WHERE ISNULL(UNZULASSIG,0)=0 AND ISNULL(IST_RECHNUNG,0)=1 ORDER BY LDNR")
                            Dim iA As Integer = 0
                            Do While iA <= dtADR.Rows.Count - 1
                                If dtADR.Rows(iA)("IST_AUSGANGSRECHNUNG") = True Then
                                    If boHV Then
                                        NewNode4 = tl.AppendNode(New Object() {dtADR.Rows(iA)("LANG").ToString}, NewNodel)
                                        NewNode4.HasChildren = True
                                        ' Each contract type node gets exactly one child, the
                                        ' LIEFERPLAN leaf, whose tag carries the same TYP. TYP 4
                                        ' gives HOLZVERTRAGE_4 with child LIEFERPLAN_4.
                                        NewNode4.Tag = "HOLZVERTRAGE_" & dtADR.Rows(iA)("TYP").ToString

                                        Dim LieferPlan As TreeListNode = tl.AppendNode(New Object() {Loc("1435")}, NewNode4) 'LIEFERPLAN
                                        LieferPlan.HasChildren = False
                                        LieferPlan.Tag = "LIEFERPLAN_" & dtADR.Rows(iA)("TYP").ToString
                                    End If
                                Else
                                    If boHV_ABR Then
                                        NewNode4 = tl.AppendNode(New Object() {dtADR.Rows(iA)("LANG").ToString}, NewNodel)
                                        NewNode4.HasChildren = True
                                        NewNode4.Tag = "HOLZVERTRAGE_" & dtADR.Rows(iA)("TYP").ToString

                                        Dim LieferPlan As TreeListNode = tl.AppendNode(New Object() {Loc("1435")}, NewNode4) 'LIEFERPLAN
                                        LieferPlan.HasChildren = False
                                        LieferPlan.Tag = "LIEFERPLAN_" & dtADR.Rows(iA)("TYP").ToString
                                    End If

                                End If

                                iA += 1
                            Loop
                            dtADR = Nothing

                        End If
                        AddCustomNodes2("GR_VERTRAGE", tl, NewNode3)
                    End If

                Case "GR_LOGISTIK"
                    If C_SharedData.Lizenz("LOGISTIK") > 0 Then
                        ' Six document leaves come first, then the BRIRIVO_VORLAGE branch, then
                        ' custom entries.
                        NewNode3 = tl.AppendNode(New Object() {Loc("2177")}, NewNode) 'LOGISTIK
                        NewNode3.HasChildren = True
                        NewNode3.Tag = "GR_LOGISTIK"

                        NewNodel = tl.AppendNode(New Object() {Loc("2178")}, NewNode3) 'BERECHNUNGSBELEG(MELDUNG)
                        NewNodel.HasChildren = False
                        NewNodel.Tag = "BER_MEL"
                        NewNodel = tl.AppendNode(New Object() {Loc("2269")}, NewNode3) 'ANLIEFERBESTÄTIGUNG
                        NewNodel.HasChildren = False
                        NewNodel.Tag = "ANLIEFERBESTAETIGUNG"
                        NewNodel = tl.AppendNode(New Object() {Loc("2179")}, NewNode3) 'TRANSPORTAUFTAEGE
                        NewNodel.HasChildren = False
                        NewNodel.Tag = "TRANS_AUF"
                        NewNodel = tl.AppendNode(New Object() {Loc("2180")}, NewNode3) 'LIEFERSCHEINE
                        NewNodel.HasChildren = False
                        NewNodel.Tag = "LIEFERSCHEIN"
                        NewNodel = tl.AppendNode(New Object() {Loc("2705")}, NewNode3) 'ANNAHMESCHEINE
                        NewNodel.HasChildren = False
                        NewNodel.Tag = "ANNAHMESCHEIN"

                        NewNodel = tl.AppendNode(New Object() {Loc("3649")}, NewNode3) 'CIM - Kopfinformationen 
                        NewNodel.HasChildren = False
                        NewNodel.Tag = "CIM"

                        ' This branch repeats five captions from the leaves above. Each pair
                        ' shares a caption and differs only by the _VORLAGE suffix on the tag, for
                        ' example LIEFERSCHEIN and LIEFERSCHEIN_VORLAGE.
                        NewNodel = tl.AppendNode(New Object() {Loc("2858")}, NewNode3) 'Vorlagennehmen
                        NewNodel.HasChildren = True
                        NewNodel.Tag = "BRIRIVO_VORLAGE"


                        NewNode4 = tl.AppendNode(New Object() {Loc("2178")}, NewNodel) 'BERECHNUNGSBELEG(MELDUNG)
                        NewNode4.HasChildren = False
                        NewNode4.Tag = "BER_MEL_VORLAGE"
                        NewNode4 = tl.AppendNode(New Object() {Loc("2269")}, NewNodel) 'ANLIEFERBESTÄTIGUNG
                        NewNode4.HasChildren = False
                        NewNode4.Tag = "ANLIEFERBESTAETIGUNG_VORLAGE"
                        NewNode4 = tl.AppendNode(New Object() {Loc("2179")}, NewNodel) 'TRANSPORTAUFTAEGE
                        NewNode4.HasChildren = False
                        NewNode4.Tag = "TRANS_AUF_VORLAGE"
                        NewNode4 = tl.AppendNode(New Object() {Loc("2180")}, NewNodel) 'LIEFERSCHEINE
                        NewNode4.HasChildren = False
                        NewNode4.Tag = "LIEFERSCHEIN_VORLAGE"
                        NewNode4 = tl.AppendNode(New Object() {Loc("2705")}, NewNodel) 'ANNAHMESCHEINE
                        NewNode4.HasChildren = False
                        NewNode4.Tag = "ANNAHMESCHEIN_VORLAGE"


                        AddCustomNodes2("GR_LOGISTIK", tl, NewNode3)

                    End If

                Case "GR_LOHN"
                    If C_SharedData.Lizenz("LOHN") > 0 Then
                        ' Under the group, ZEITERFASSUNG holds two leaves, and ZIZ follows as a
                        ' plain leaf.
                        NewNode3 = tl.AppendNode(New Object() {Loc("1650")}, NewNode)
                        NewNode3.HasChildren = True
                        NewNode3.Tag = "GR_LOHN"
                        NewNode4 = tl.AppendNode(New Object() {Loc("1651")}, NewNode3) 'ZEITERFASSUNG
                        NewNode4.HasChildren = True
                        NewNode4.Tag = "ZEITERFASSUNG"


                        NewNodel = tl.AppendNode(New Object() {Loc("1676")}, NewNode4) 'Mitarbeit Monatstrap
                        NewNodel.HasChildren = False
                        NewNodel.Tag = "MITARBEIT_MONATRAP"

                        NewNodel = tl.AppendNode(New Object() {Loc("1677")}, NewNode4) 'Mitarbeit Übersicht
                        NewNodel.HasChildren = False
                        NewNodel.Tag = "MITARBEIT_UBERSICHT"


                        NewNode4 = tl.AppendNode(New Object() {Loc("1652")}, NewNode3) 'ZEITINFORMATION
                        NewNode4.HasChildren = False
                        NewNode4.Tag = "ZIZ"
                        AddCustomNodes2("GR_LOHN", tl, NewNode3)
                    End If
                Case "GR_KLR"
                    If C_SharedData.Lizenz("KLR") > 0 Then
                        ' The group holds a single fixed leaf, KIZ, followed by custom entries.
                        NewNode3 = tl.AppendNode(New Object() {Loc("2481")}, NewNode) 'KLR_TIME
                        NewNode3.HasChildren = True
                        NewNode3.Tag = "GR_KLR"

                        NewNodel = tl.AppendNode(New Object() {Loc("2482")}, NewNode3) 'KLR_IZ
                        NewNodel.HasChildren = False
                        NewNodel.Tag = "KIZ"

                        AddCustomNodes2("GR_KLR", tl, NewNode3)
                    End If

                Case "GR_VERSANDMAIL"
                    ' This group depends on C_VersandMail.IsModuleVisible(False) rather than on
                    ' Lizenz, and no AddCustomNodes2 call follows. It therefore holds exactly
                    ' three branches of two leaves each, tagged _NO and _YES.
                    If C_VersandMail.IsModuleVisible(False) = True Then
                        NewNode3 = tl.AppendNode(New Object() {Loc("3374")}, NewNode) 'Versand
                        NewNode3.HasChildren = True
                        NewNode3.Tag = "GR_VERSANDMAIL"

                        NewNodel = tl.AppendNode(New Object() {Loc("3377")}, NewNode3)  'VERSAND_MAIL
                        NewNodel.HasChildren = True
                        NewNodel.Tag = "VERSAND_MAIL"
                        NewNode4 = tl.AppendNode(New Object() {Loc("3379")}, NewNodel)  'VERSAND_MAIL_NO
                        NewNode4.HasChildren = False
                        NewNode4.Tag = "VERSAND_MAIL_NO"
                        NewNode4 = tl.AppendNode(New Object() {Loc("3380")}, NewNodel)  'VERSAND_MAIL_YES
                        NewNode4.HasChildren = False
                        NewNode4.Tag = "VERSAND_MAIL_YES"

                        NewNodel = tl.AppendNode(New Object() {Loc("3378")}, NewNode3)  'VERSAND_DRUCK
                        NewNodel.HasChildren = True
                        NewNodel.Tag = "VERSAND_DRUCK"
                        NewNode4 = tl.AppendNode(New Object() {Loc("3381")}, NewNodel)  'VERSAND_DRUCK_NO
                        NewNode4.HasChildren = False
                        NewNode4.Tag = "VERSAND_DRUCK_NO"
                        NewNode4 = tl.AppendNode(New Object() {Loc("3382")}, NewNodel)  'VERSAND_DRUCK_YES
                        NewNode4.HasChildren = False
                        NewNode4.Tag = "VERSAND_DRUCK_YES"

                        NewNodel = tl.AppendNode(New Object() {Loc("4714")}, NewNode3)  'VERSAND_INTERN
                        NewNodel.HasChildren = True
                        NewNodel.Tag = "VERSAND_INTERN"
                        NewNode4 = tl.AppendNode(New Object() {Loc("4715")}, NewNodel)  'VERSAND_INTERN_NO
                        NewNode4.HasChildren = False
                        NewNode4.Tag = "VERSAND_INTERN_NO"
                        NewNode4 = tl.AppendNode(New Object() {Loc("4716")}, NewNodel)  'VERSAND_INTERN_YES
                        NewNode4.HasChildren = False
                        NewNode4.Tag = "VERSAND_INTERN_YES"
                    End If

                Case "GR_IMPEXP"
                    ' The import/export group is always present. IMPELDAT and IMPORTFHP need
                    ' IMP_XML, IMPORTCIM needs LOGISTIK, and the remaining leaves are
                    ' unconditional. Gated leaves drop out of the list without changing the order
                    ' of the rest.
                    NewNode3 = tl.AppendNode(New Object() {Loc("212")}, NewNode)
                    NewNode3.HasChildren = True
                    NewNode3.Tag = "GR_IMPEXP"
                    If C_SharedData.Lizenz("IMP_XML") > 0 Then
                        NewNodel = tl.AppendNode(New Object() {Loc("1457")}, NewNode3)  'ELDAT
                        NewNodel.HasChildren = False
                        NewNodel.Tag = "IMPELDAT"
                        NewNodel = tl.AppendNode(New Object() {Loc("1458")}, NewNode3) 'XML-IMPORT
                        NewNodel.HasChildren = False
                        NewNodel.Tag = "IMPORTFHP"
                    End If

                    NewNodel = tl.AppendNode(New Object() {Loc("1459")}, NewNode3)  'NGDATEI
                    NewNodel.HasChildren = False
                    NewNodel.Tag = "IMPORTNGDATEI"
                    NewNodel = tl.AppendNode(New Object() {Loc("1828")}, NewNode3) 'WFPFHP
                    NewNodel.HasChildren = False
                    NewNodel.Tag = "IMPORTWFP"
                    If C_SharedData.Lizenz("LOGISTIK") > 0 Then
                        NewNodel = tl.AppendNode(New Object() {Loc("3651")}, NewNode3) 'CIMFHP
                        NewNodel.HasChildren = False
                        NewNodel.Tag = "IMPORTCIM"
                    End If
                    NewNodel = tl.AppendNode(New Object() {Loc("5182")}, NewNode3) 'ODSFHP
                    NewNodel.HasChildren = False
                    NewNodel.Tag = "IMPORTVERTRAG"
                    AddCustomNodes2("GR_IMPEXP", tl, NewNode3)   'Eigene Menüs
                Case "GR_FREIOBJ_UND_KATALOG"
                    ' The group is always present. The FREIOBJEKTE branch depends on its licence,
                    ' while KATALOG is always added after it.
                    NewNode3 = tl.AppendNode(New Object() {Loc("978")}, NewNode)   'FREIOBJEKTE_UND_KATALOG
                    NewNode3.HasChildren = True
                    NewNode3.Tag = "GR_FREIOBJ_UND_KATALOG"

                    If C_SharedData.Lizenz("FREIOBJEKTE") > 0 Then 'Freiobjekte
                        NewNodel = tl.AppendNode(New Object() {Loc("977")}, NewNode3) 'FREIOBJEKTE
                        NewNodel.HasChildren = True
                        NewNodel.Tag = "FREIOBJEKTE"


                        ' Every row of GEO_TYP_OBJECT_TABLE becomes a leaf, ordered by LDNR and
                        ' then ID. The caption is TABLE_NAME_LOGIC and the tag carries
                        ' TABLE_NAME_PHYSICAL, so a physical name T1 gives FREIOBJEKTE_T1.
                        Dim dtFO As DataTable = DorlaVex.C_Data.Table("SELECT TABLE_NAME_LOGIC,TABLE_NAME_PHYSICAL FROM GEO_TYP_OBJECT_TABLE ORDER BY LDNR, ID ")
                        Dim iA As Integer = 0
                        Do While iA <= dtFO.Rows.Count - 1

                            NewNode4 = tl.AppendNode(New Object() {dtFO.Rows(iA)("TABLE_NAME_LOGIC").ToString}, NewNodel)
                            NewNode4.HasChildren = False
                            NewNode4.Tag = "FREIOBJEKTE_" & dtFO.Rows(iA)("TABLE_NAME_PHYSICAL").ToString
                            iA += 1
                        Loop
                        dtFO = Nothing
                    End If

                    NewNodel = tl.AppendNode(New Object() {Loc("941")}, NewNode3) 'KATALOG
                    NewNodel.HasChildren = True
                    NewNodel.Tag = "KATALOG"
                    NewNode4 = tl.AppendNode(New Object() {Loc("735")}, NewNodel) 'Waren
                    NewNode4.HasChildren = False
                    NewNode4.Tag = "WARENKATALOG"

                    ' dtMB, dtEUDR and dtSOLLSTUNDEN are TreeListNode locals, despite the dt
                    ' prefix this method otherwise uses for DataTables.
                    Dim dtMB = tl.AppendNode(New Object() {Loc("1647")}, NewNodel)
                    dtMB.HasChildren = False
                    dtMB.Tag = "MASCHINENBUCH"

                    NewNode4 = tl.AppendNode(New Object() {Loc("328")}, NewNodel) 'Gemeinde
                    NewNode4.HasChildren = False
                    NewNode4.Tag = "T_GEMARKUNG"
                    NewNode4 = tl.AppendNode(New Object() {Loc("326")}, NewNodel) 'WOK
                    NewNode4.HasChildren = False
                    NewNode4.Tag = "T_QUASATOR"

                    NewNode4 = tl.AppendNode(New Object() {Loc("1550")}, NewNodel) 'Kostenstellen
                    NewNode4.HasChildren = False
                    NewNode4.Tag = "T_KLR_PROJEKT"

                    Dim dtEUDR = tl.AppendNode(New Object() {Loc("4594")}, NewNodel) 'EUDR
                    dtEUDR.HasChildren = False
                    dtEUDR.Tag = "EUDR"

                    Dim dtSOLLSTUNDEN = tl.AppendNode(New Object() {Loc("1572")}, NewNodel) 'SOLLSTUNDEN
                    dtSOLLSTUNDEN.HasChildren = False
                    dtSOLLSTUNDEN.Tag = "SOLLSTUNDEN"

                    AddCustomNodes2("GR_FREIOBJ_UND_KATALOG", tl, NewNode3)  'Eigene Menüs

                Case "GR_EINSTELL"
                    ' The settings group is unconditional. Licence checks inside it add or drop
                    ' single leaves and whole sub-branches.
                    NewNode3 = tl.AppendNode(New Object() {Loc("207")}, NewNode)

                    NewNode3.HasChildren = True
                    NewNode3.Tag = "GR_EINSTELL"
                    ' NUTZERVERWALTUNG holds the two rights leaves, PERSRECHTE and ZUGRIFFSRECHTE.
                    NewNode4 = tl.AppendNode(New Object() {Loc("208")}, NewNode3)
                    NewNode4.HasChildren = True
                    NewNode4.Tag = "NUTZERVERWALTUNG"
                    NewNodel = tl.AppendNode(New Object() {Loc("17")}, NewNode4)
                    NewNodel.HasChildren = False
                    NewNodel.Tag = "PERSRECHTE"
                    NewNodel = tl.AppendNode(New Object() {Loc("210")}, NewNode4)
                    NewNodel.HasChildren = False
                    NewNodel.Tag = "ZUGRIFFSRECHTE"

                    NewNode4 = tl.AppendNode(New Object() {Loc("638")}, NewNode3)
                    NewNode4.HasChildren = False
                    NewNode4.Tag = "INTERNET"

                    NewNode4 = tl.AppendNode(New Object() {Loc("639")}, NewNode3)
                    NewNode4.HasChildren = False
                    NewNode4.Tag = "GLOB_EINSTEL"


                    Dim dtEPL = tl.AppendNode(New Object() {Loc("643")}, NewNode3)
                    dtEPL.HasChildren = False
                    dtEPL.Tag = "EINGABEPLICHT"

                    NewNode4 = tl.AppendNode(New Object() {Loc("2667")}, NewNode3)
                    NewNode4.HasChildren = False
                    NewNode4.Tag = "REPORT_CUSTOM"

                    NewNode4 = tl.AppendNode(New Object() {Loc("4529")}, NewNode3)
                    NewNode4.HasChildren = False
                    NewNode4.Tag = "REPORT_CONVERT_EXE"

                    ' BRIRIVO_APP_CONFIG uses the LOGISTIK licence, the same one that gates the
                    ' GR_LOGISTIK group.
                    If C_SharedData.Lizenz("LOGISTIK") > 0 Then
                        NewNode4 = tl.AppendNode(New Object() {Loc("2729")}, NewNode3)
                        NewNode4.HasChildren = False
                        NewNode4.Tag = "BRIRIVO_APP_CONFIG"
                    End If

                    ' The OBRINO app configuration needs the PLAN_MASSNAHME licence.
                    If C_SharedData.Lizenz("PLAN_MASSNAHME") > 0 Then
                        NewNode4 = tl.AppendNode(New Object() {Loc("4289")}, NewNode3)
                        NewNode4.HasChildren = False
                        NewNode4.Tag = "OBRINO_APP_CONFIG"
                    End If

                    NewNode4 = tl.AppendNode(New Object() {Loc("4234")}, NewNode3)
                    NewNode4.HasChildren = False
                    NewNode4.Tag = "NEWS_CONFIG"

                    ' TAB and its first child TABELLE both use caption 211. NewNodel stays on TAB
                    ' while the optional BEV_ABFRAGEN and STEH_TABELLE leaves are added, so every
                    ' table leaf shares that parent.
                    NewNodel = tl.AppendNode(New Object() {Loc("211")}, NewNode3)
                    NewNodel.HasChildren = True
                    NewNodel.Tag = "TAB"
                    NewNode4 = tl.AppendNode(New Object() {Loc("211")}, NewNodel)
                    NewNode4.HasChildren = False
                    NewNode4.Tag = "TABELLE"

                    If C_SharedData.Lizenz("BEV_SERVICE") > 0 Then
                        NewNode4 = tl.AppendNode(New Object() {Loc("1965")}, NewNodel)
                        NewNode4.HasChildren = False
                        NewNode4.Tag = "BEV_ABFRAGEN"
                    End If
                    NewNode4 = tl.AppendNode(New Object() {Loc("940")}, NewNodel)
                    NewNode4.HasChildren = False
                    NewNode4.Tag = "SP_TABELLE"

                    NewNode4 = tl.AppendNode(New Object() {Loc("1182")}, NewNodel)
                    NewNode4.HasChildren = False
                    NewNode4.Tag = "OBJEKTTYPEN"

                    If C_SharedData.Lizenz("STEH") > 0 Then
                        NewNode4 = tl.AppendNode(New Object() {Loc("1307")}, NewNodel)
                        NewNode4.HasChildren = False
                        NewNode4.Tag = "STEH_TABELLE"
                    End If
                    NewNode4 = tl.AppendNode(New Object() {Loc("2921")}, NewNodel)
                    NewNode4.HasChildren = False
                    NewNode4.Tag = "TABELLE_ELD"


                    ' From here NewNodel moves to each new sub-branch in turn: AUFZEITKLR,
                    ' EINST_FOERDER, EINST_FORSTPLAN and HAB_MANAGMENT. The leaves right after
                    ' each assignment belong to that branch.
                    NewNodel = tl.AppendNode(New Object() {Loc("1522")}, NewNode3)  'AUFZEIT/KLR
                    NewNodel.HasChildren = True
                    NewNodel.Tag = "AUFZEITKLR"
                    NewNode4 = tl.AppendNode(New Object() {Loc("1523")}, NewNodel) 'KLR-TABELLEN
                    NewNode4.HasChildren = False
                    NewNode4.Tag = "TABELLE_KLR"

                    If C_SharedData.Lizenz("FOERDERUNG") > 0 Then

                        NewNodel = tl.AppendNode(New Object() {Loc("2976")}, NewNode3)  'FÖRDERUNG
                        NewNodel.HasChildren = True
                        NewNodel.Tag = "EINST_FOERDER"
                        NewNode4 = tl.AppendNode(New Object() {Loc("3212")}, NewNodel)
                        NewNode4.HasChildren = False
                        NewNode4.Tag = "TABELLE_FOERDER"
                    End If


                    ' The Forstplanung branch appears with either planning licence, and each child
                    ' checks its own licence. With PLAN_BETRIEB alone, it holds only TABELLE_FBW.
                    If C_SharedData.Lizenz("PLAN_MASSNAHME") > 0 Or C_SharedData.Lizenz("PLAN_BETRIEB") > 0 Then
                        NewNodel = tl.AppendNode(New Object() {Loc("3571")}, NewNode3)  'Forstplanung
                        NewNodel.HasChildren = True
                        NewNodel.Tag = "EINST_FORSTPLAN"
                        If C_SharedData.Lizenz("PLAN_BETRIEB") > 0 Then
                            NewNode4 = tl.AppendNode(New Object() {Loc("3572")}, NewNodel) 'Betriebswerk
                            NewNode4.HasChildren = False
                            NewNode4.Tag = "TABELLE_FBW"
                        End If

                        If C_SharedData.Lizenz("PLAN_MASSNAHME") > 0 Then
                            NewNode4 = tl.AppendNode(New Object() {Loc("3573")}, NewNodel) 'Maßnahmen
                            NewNode4.HasChildren = False
                            NewNode4.Tag = "TABELLE_OBRINO"
                        End If
                    End If

                    ' HAB_MANAGMENT and its three leaves need the HAB licence, the same one that
                    ' gates the GR_HAB group.
                    If C_SharedData.Lizenz("HAB") > 0 Then
                        NewNodel = tl.AppendNode(New Object() {Loc("640")}, NewNode3) 'HABMANAGMENT
                        NewNodel.HasChildren = True
                        NewNodel.Tag = "HAB_MANAGMENT"

                        NewNode4 = tl.AppendNode(New Object() {Loc("641")}, NewNodel) 'RULES
                        NewNode4.HasChildren = False
                        NewNode4.Tag = "CURSORSTEUERUNG"
                        NewNode4 = tl.AppendNode(New Object() {Loc("642")}, NewNodel) 'FOLGEFELDER
                        NewNode4.HasChildren = False
                        NewNode4.Tag = "FOLGEFELDER"
                        NewNode4 = tl.AppendNode(New Object() {Loc("644")}, NewNodel) 'LOS
                        NewNode4.HasChildren = False
                        NewNode4.Tag = "HAB_LOS"

                    End If
                    ' The last three leaves sit directly under the settings group, after every
                    ' optional branch and before custom entries.
                    NewNode4 = tl.AppendNode(New Object() {Loc("944")}, NewNode3) 'GEPLANTE EREIGNISSE
                    NewNode4.HasChildren = False
                    NewNode4.Tag = "GEPLANTE"

                    NewNode4 = tl.AppendNode(New Object() {Loc("1451")}, NewNode3) 'DBSICHERN
                    NewNode4.HasChildren = False
                    NewNode4.Tag = "DBSICHERN"
                    NewNode4 = tl.AppendNode(New Object() {Loc("2619")}, NewNode3) 'DB-WARTUNG
                    NewNode4.HasChildren = False
                    NewNode4.Tag = "DB_WARTUNG"
                    AddCustomNodes2("GR_EINSTELL", tl, NewNode3)

                Case Else 'CUSTOM
                    ' An unknown TREEVIEW value is looked up as a GROUP_TAG in CUSTOM_MENU, among
                    ' rows whose NODE_TAG is NULL. Single quotes are doubled before the value is
                    ' placed in the SQL literal, so GR_A'B is sent as 'GR_A''B'. The image columns
                    ' are selected but not read here.
                    dt_cust = DorlaVex.C_Data.Table("SELECT TEXT,GROUP_TAG,NAME_IMG_16,IMG_16,NAME_IMG_32,IMG_32  FROM CUSTOM_MENU WHERE NODE_TAG IS NULL AND GROUP_TAG = '" & Replace(dt.Rows(intI)("TREEVIEW").ToString(), "'", "''") & "'")
                    ' With no matching row, nothing is added for this ACL_TREEVIEW entry. With
                    ' several matching rows, only the first is used.
                    If dt_cust.Rows.Count > 0 Then
                        NewNode.HasChildren = True
                        ' The custom group goes directly under the root with TEXT as its caption
                        ' and GROUP_TAG as its tag.
                        Dim NewNodec = tl.AppendNode(New Object() {dt_cust.Rows(0)("TEXT")}, NewNode)
                        NewNodec.HasChildren = False
                        NewNodec.Tag = dt_cust.Rows(0)("GROUP_TAG").ToString()
                        ' AddCustomNodes2 receives the custom group's own tag to fill it, just as
                        ' fixed groups pass theirs.
                        AddCustomNodes2(CStr(NewNodec.Tag), tl, NewNodec)
                    End If
                    dt_cust = Nothing

            End Select

        Next
        ' Closes the batch opened by BeginUnboundLoad. It must come after the last append of the
        ' loop.
        tl.EndUnboundLoad()
        ' Resetting the OddRow and EvenRow appearances returns both row styles to their defaults
        ' after the rebuild.
        tl.Appearance.OddRow.Reset()
        tl.Appearance.EvenRow.Reset()

        ' Every node, including the data-driven ones, is expanded after each load, so all
        ' categories, storage groups and contract types are visible at once.
        tl.ExpandAll()

    End Sub


End Class
