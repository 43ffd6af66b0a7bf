' Builds a fixed two-level layout of tab nodes and field nodes under each allowed address category
' node of the tlEingabe tree. AddAdrNodes reads the category list once and looks up each
' category's node with FindNode. It then runs the same long sequence of AppendNode calls against
' that node. Each node's caption is returned by ColString for a numeric key, and each node's Tag
' holds a string literal naming a tab or field. The order of the AppendNode calls is the only
' thing that sets the order of tabs and fields in the tree.
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraScheduler

Imports ObneZo.ObraBex
Imports ObneZo.WfpDocComp
Imports ObneZo.LanreTo

Imports WfpGIS.Wfp_geo
Imports WfpGIS.WfpWMS

Imports WfpServerForm

Imports Newtonsoft.Json.Linq
Imports WfpBaseObjects

Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors
Imports DevExpress.CodeParser
Imports DevExpress.XtraScheduler.UI
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors.XtraMessageBox
Imports System.Security.Cryptography


Partial Public Class F_A_Eingabe_PlichtN
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Order Position Node"

    ''' <summary>
    ''' Nodes in TreeList erzeugen
    ''' </summary>
    Private Sub AddAdrNodes()
        ' Holds the category node for the current row. Every tab node appended in the loop body
        ' takes it as parent, so the nine tabs end up as siblings directly under that category.
        Dim nodeA As TreeListNode = Nothing
        ' nodeB is reused as the current tab node for all nine groups. Each field is appended to
        ' whatever nodeB holds at that moment. A field line must therefore stay after its own
        ' tab's assignment and before the next one; moving it across a nodeB assignment moves the
        ' field to another tab.
        Dim nodeB As TreeListNode


        ' The C_Data instance exists only for this With block, and its single use is the .Table
        ' call below. After that call the method works only with the returned DataTable and the
        ' tree.
        With New DorlaVex.C_Data
            ' Only categories whose UNZULASSIG is 0 or NULL are read; ISNULL makes a NULL count as
            ' allowed. LDNR fixes the order in which the categories are filled. It does not fix
            ' where they sit in the tree, because each one is filled under its existing ADR_ node.
            Dim dt As DataTable = .Table("SELECT LANG,TYP FROM T_KAT_ADRESS WHERE ISNULL(UNZULASSIG,0)=0 ORDER BY LDNR")
            ' Row index for the loop below. With N rows in dt there are N FindNode lookups, so
            ' three active categories give three lookups and up to three full copies of the tab
            ' layout, one under each category found.
            Dim intRow As Integer
            ' An empty result leaves the tree unchanged, because the loop body never runs.
            For intRow = 0 To dt.Rows.Count - 1
                ' nodeA is cleared on every pass so that the check below can only succeed with a
                ' node found for this row's TYP. Without the reset, a node left over from the
                ' previous row could pass the check and receive a second set of tabs.
                nodeA = Nothing
                ' The category node is found by the key "ADR_" joined with TYP, so a row with TYP
                ' 3 looks for "ADR_3". These category nodes must already be in tlEingabe. This
                ' method never creates them; it only adds tabs and fields beneath the ones it
                ' finds.
                FindNode(tlEingabe.Nodes, nodeA, "ADR_" & dt.Rows(intRow)("TYP").ToString)
                ' A category without a matching node is skipped without notice, so an active row
                ' in T_KAT_ADRESS gets no fields here until its ADR_ node exists. Nothing here
                ' removes earlier children, so a second call appends a second full copy of every
                ' tab under each category.
                If nodeA IsNot Nothing Then
                    ' AppendNode adds to the end of the parent's child list. The order of the
                    ' blocks below is therefore the order of the tabs under each category, and the
                    ' order inside each block is the order of its fields. Tab-level Tags here
                    ' begin with xtp; the field Tags below them do not.
                    nodeB = tlEingabe.AppendNode(New Object() {ColString("170")}, nodeA) '""TAB A170 - FIRMA"
                    ' Each new node gets HasChildren set to False right after AppendNode, before
                    ' any child is appended to it. The same two follow-up lines, HasChildren and
                    ' then Tag, repeat for every tab and field node in this method.
                    nodeB.HasChildren = False
                    ' xtpAdresse1 is the first of the nine tab Tags appended per category. The
                    ' full order is xtpAdresse1, xtpAdresse2, xtpAdresse3, xtpWaldb, xtpZert,
                    ' xtpBeitrage, xtpGebuhren, xtpLagerplatz and xtpBank.
                    nodeB.Tag = "xtpAdresse1"
                    ' Field nodes take nodeB as parent, so they go under the tab appended just
                    ' above. Local variables such as nodeC hold the returned node only long enough
                    ' to set HasChildren and Tag, and are not read again.
                    Dim nodeC As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("1002")}, nodeB)
                    nodeC.HasChildren = False
                    ' Captions come from ColString and can repeat between nodes, so within a
                    ' category the Tag is what tells the nodes apart. The same Tags are added
                    ' again under every category, so a Tag identifies a node only together with
                    ' its ADR_ parent.
                    nodeC.Tag = "uctMatchCode"
                    ' Keys in this tab do not form a continuous run. 1002 is followed by 1004
                    ' here, and 1011 is skipped further down between uctORT (1010) and
                    ' uchBundesland (1012).
                    Dim nodeD As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("1004")}, nodeB)
                    nodeD.HasChildren = False
                    nodeD.Tag = "ucrFirma"
                    Dim nodeE As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("1005")}, nodeB)
                    nodeE.HasChildren = False
                    nodeE.Tag = "uctAnrede"
                    ' uctAkademischerTitel uses key 1763 yet sits between the entries with keys
                    ' 1005 and 1006. Its place in the tree comes only from where this line stands
                    ' among the AppendNode calls; the key value plays no part in the ordering.
                    Dim nodeEE As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("1763")}, nodeB)
                    nodeEE.HasChildren = False
                    nodeEE.Tag = "uctAkademischerTitel"
                    Dim nodeF As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("1006")}, nodeB)
                    nodeF.HasChildren = False
                    nodeF.Tag = "uctVorName"
                    ' Same pattern as the title entry. Key 1764 is placed between uctVorName
                    ' (1006) and uctName (1007), so moving this block of lines is the only way to
                    ' move the field.
                    Dim nodeFF As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("1764")}, nodeB)
                    nodeFF.HasChildren = False
                    nodeFF.Tag = "uctNamenszusatz"
                    Dim nodeG As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("1007")}, nodeB)
                    nodeG.HasChildren = False
                    nodeG.Tag = "uctName"
                    ' uctOrtteil takes key 869, and uctPostfach further down takes 5077. Both are
                    ' placed purely by position, among neighbours whose keys run from 1007 to
                    ' 1009.
                    Dim nodeGG As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("869")}, nodeB)
                    nodeGG.HasChildren = False
                    nodeGG.Tag = "uctOrtteil"
                    Dim nodeH As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("1008")}, nodeB)
                    nodeH.HasChildren = False
                    nodeH.Tag = "uctStrasse"
                    Dim nodeHH As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("5077")}, nodeB)
                    nodeHH.HasChildren = False
                    nodeHH.Tag = "uctPostfach"
                    ' uctPLZ and uctORT have adjacent keys, 1009 and 1010, and adjacent positions.
                    ' The postcode therefore always comes directly before the town name under this
                    ' tab.
                    Dim nodeI As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("1009")}, nodeB)
                    nodeI.HasChildren = False
                    nodeI.Tag = "uctPLZ"
                    Dim nodeJ As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("1010")}, nodeB)
                    nodeJ.HasChildren = False
                    nodeJ.Tag = "uctORT"
                    Dim nodeL As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("1012")}, nodeB)
                    nodeL.HasChildren = False
                    nodeL.Tag = "uchBundesland"
                    ' uchLandkreis (1013) and uchGemeinde (924) follow uchBundesland. The three
                    ' region entries form one contiguous group in the tree, even though key 924 is
                    ' far from the other two.
                    Dim nodeM As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("1013")}, nodeB)
                    nodeM.HasChildren = False
                    nodeM.Tag = "uchLandkreis"
                    Dim nodeN As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("924")}, nodeB)
                    nodeN.HasChildren = False
                    nodeN.Tag = "uchGemeinde"
                    ' The two coordinate entries use keys 167 and 168 and are appended one after
                    ' the other, latitude first. Their relative order matches both their keys and
                    ' their Tags.
                    Dim nodeP As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("167")}, nodeB)
                    nodeP.HasChildren = False
                    nodeP.Tag = "uctGeoPositionLat"
                    Dim nodePp As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("168")}, nodeB)
                    nodePp.HasChildren = False
                    nodePp.Tag = "uctGeoPositionLong"
                    ' ColString("165") is also the caption of uccBankUnzulassig on the bank tab,
                    ' so these two nodes show the same text and only the Tag separates them.
                    Dim nodeQ As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("165")}, nodeB)
                    nodeQ.HasChildren = False
                    nodeQ.Tag = "uccUnzulassig"
                    ' uchUnzulassigGrund (3222) comes directly after uccUnzulassig. Nothing but
                    ' this adjacency ties the reason entry to its flag, since the nodes hold no
                    ' reference to each other.
                    Dim nodeQQ As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("3222")}, nodeB)
                    nodeQQ.HasChildren = False
                    nodeQQ.Tag = "uchUnzulassigGrund"
                    Dim nodeR As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("166")}, nodeB)
                    nodeR.HasChildren = False
                    nodeR.Tag = "ucrBemerkung"
                    ' The phone block mixes two key ranges. General entries use 97, 98, 99 and
                    ' 100, while the private and business variants use 992 to 995. Each pair of
                    ' variants is appended right after its general entry; for example uctMobil
                    ' uses 99, followed by 994 and 995.
                    Dim nodeS As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("97")}, nodeB)
                    nodeS.HasChildren = False
                    nodeS.Tag = "uctTelefon"
                    Dim nodeT As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("992")}, nodeB)
                    nodeT.HasChildren = False
                    nodeT.Tag = "uctTelefonPrivat"
                    Dim nodeTT As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("993")}, nodeB)
                    nodeTT.HasChildren = False
                    nodeTT.Tag = "uctTelefonGesch"
                    Dim nodeU As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("98")}, nodeB)
                    nodeU.HasChildren = False
                    nodeU.Tag = "uctTelefax"
                    Dim nodeV As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("99")}, nodeB)
                    nodeV.HasChildren = False
                    nodeV.Tag = "uctMobil"
                    Dim nodeVv As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("994")}, nodeB)
                    nodeVv.HasChildren = False
                    nodeVv.Tag = "uctMobilPrivat"
                    Dim nodeVvv As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("995")}, nodeB)
                    nodeVvv.HasChildren = False
                    nodeVvv.Tag = "uctMobilGesch"
                    Dim nodeW As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("100")}, nodeB)
                    nodeW.HasChildren = False
                    nodeW.Tag = "uctEmail"
                    ' The two extra e-mail entries use keys 2271 and 2679 and follow uctEmail
                    ' (100), so all three e-mail nodes sit together in the tree.
                    Dim nodeWw As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("2271")}, nodeB)
                    nodeWw.HasChildren = False
                    nodeWw.Tag = "uctEmailTech"
                    Dim nodeWww As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("2679")}, nodeB)
                    nodeWww.HasChildren = False
                    nodeWww.Tag = "uctEmailRech"
                    ' uctJALVEVIAPassword (2417) is appended after the e-mail group and before the
                    ' two flag entries. As with every field here, its Tag is a plain literal with
                    ' no link to its caption key.
                    Dim nodeWN As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("2417")}, nodeB)
                    nodeWN.HasChildren = False
                    nodeWN.Tag = "uctJALVEVIAPassword"
                    ' ist Logistik Koordinator
                    Dim nodeWwIL As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("2278")}, nodeB)
                    nodeWwIL.HasChildren = False
                    nodeWwIL.Tag = "uccIstLogistikKoord"
                    ' ist Anlieferung
                    Dim nodeWwIA As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("2283")}, nodeB)
                    nodeWwIA.HasChildren = False
                    nodeWwIA.Tag = "uccIstAnlieferung"
                    ' uchACLOrg (key 91) is the last child of xtpAdresse1. The statement after it
                    ' switches nodeB to the second tab, so a field added below this block would
                    ' land under xtpAdresse2.
                    Dim nodeX As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("91")}, nodeB)
                    nodeX.HasChildren = False
                    nodeX.Tag = "uchACLOrg"


                    ' From here nodeB is the second tab, xtpAdresse2. Every node appended until
                    ' the next assignment belongs to it, including both sets of payment terms and
                    ' the tax entries.
                    nodeB = tlEingabe.AppendNode(New Object() {ColString("169")}, nodeA) '""TAB A169 - kontakte"
                    nodeB.HasChildren = False
                    ' xtpAdresse2 is appended after the whole first tab, so it becomes the
                    ' category's second child. Its caption key 169 is lower than the first tab's
                    ' 170, which again shows that keys do not decide order.
                    nodeB.Tag = "xtpAdresse2"
                    ' The four _LI entries use keys 86 to 89 in step with their tree order:
                    ' street, postcode, town and then nation.
                    Dim nodeY As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("86")}, nodeB)
                    nodeY.HasChildren = False
                    nodeY.Tag = "uctStrasse_LI"
                    Dim nodeZ As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("87")}, nodeB)
                    nodeZ.HasChildren = False
                    nodeZ.Tag = "uctPLZ_LI"
                    Dim nodeZ1 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("88")}, nodeB)
                    nodeZ1.HasChildren = False
                    nodeZ1.Tag = "uctORT_LI"
                    Dim nodeZ2 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("89")}, nodeB)
                    nodeZ2.HasChildren = False
                    nodeZ2.Tag = "uchNationen_LI"
                    ' Keys 101 to 104 continue in tree order for the internet, social media, VOIP
                    ' and birth date entries.
                    Dim nodeZ3 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("101")}, nodeB)
                    nodeZ3.HasChildren = False
                    nodeZ3.Tag = "uctInternet"
                    Dim nodeZ4 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("102")}, nodeB)
                    nodeZ4.HasChildren = False
                    nodeZ4.Tag = "uctSocialMedia"
                    Dim nodeZ5 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("103")}, nodeB)
                    nodeZ5.HasChildren = False
                    nodeZ5.Tag = "uctVOIP"
                    Dim nodeZ6 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("104")}, nodeB)
                    nodeZ6.HasChildren = False
                    nodeZ6.Tag = "ucdGeburtsDatum"

                    ' The two payment-method selections use keys 1473 and 1474 and are appended
                    ' with the outgoing one first.
                    Dim nodeZ7 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("1473")}, nodeB)
                    nodeZ7.HasChildren = False
                    nodeZ7.Tag = "uchZahlartAusgang"
                    Dim nodeZ7a As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("1474")}, nodeB)
                    nodeZ7a.HasChildren = False
                    nodeZ7a.Tag = "uchZahlartEingang"
                    ' uccIst_KleinMengen (110) and uctNL_Guid_Webfirma (111) come next, followed
                    ' by ucnNL_Id_Webfirma with key 1880. The Guid and Id entries for Webfirma
                    ' therefore sit side by side.
                    Dim nodeZ7b As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("110")}, nodeB)
                    nodeZ7b.HasChildren = False
                    nodeZ7b.Tag = "uccIst_KleinMengen"
                    Dim nodeZ7c As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("111")}, nodeB)
                    nodeZ7c.HasChildren = False
                    nodeZ7c.Tag = "uctNL_Guid_Webfirma"
                    ' neu 12_2023
                    Dim nodeZ7d As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("1880")}, nodeB)
                    nodeZ7d.HasChildren = False
                    nodeZ7d.Tag = "ucnNL_Id_Webfirma"

                    ' Each account block puts the Fibu account number first and the account
                    ' selection second. The debtor side uses 115 then 113, and the creditor side
                    ' uses 116 then 114, so tree order runs against key order inside each pair.
                    Dim nodeZ7e As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("115")}, nodeB)
                    nodeZ7e.HasChildren = False
                    nodeZ7e.Tag = "uctFibuDebitorKonto"
                    Dim nodeZ7f As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("113")}, nodeB)
                    nodeZ7f.HasChildren = False
                    nodeZ7f.Tag = "uchKontoDebitor"
                    ' This caption joins two ColString texts with one space between them. 4403 is
                    ' the prefix for the five entries after uchKontoDebitor, and 4404 is the
                    ' prefix for the five after uchKontoKreditor. The suffix keys 118 to 122 are
                    ' shared, so 4403 with 118 labels ucnSkontoTage1, and 4404 with 118 labels
                    ' ucnSkontoTage1Kreditor.
                    Dim nodeZ7fSkTa1 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("4403") & " " & ColString("118")}, nodeB)   ' Skonto Tage 1
                    nodeZ7fSkTa1.HasChildren = False
                    nodeZ7fSkTa1.Tag = "ucnSkontoTage1"
                    ' This caption is ColString("4403"), then one space, then ColString("119").
                    ' Across the five nodes of this block, ColString("4403") is therefore
                    ' evaluated five times for each category processed.
                    Dim nodeZ7fSk1 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("4403") & " " & ColString("119")}, nodeB)   ' Skonto 1
                    nodeZ7fSk1.HasChildren = False
                    nodeZ7fSk1.Tag = "ucnSkonto1"
                    Dim nodeZ7fSkTa2 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("4403") & " " & ColString("120")}, nodeB)   ' Skonto Tage 2
                    nodeZ7fSkTa2.HasChildren = False
                    nodeZ7fSkTa2.Tag = "ucnSkontoTage2"
                    Dim nodeZ7fSk2 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("4403") & " " & ColString("121")}, nodeB)   ' Skonto 2
                    nodeZ7fSk2.HasChildren = False
                    nodeZ7fSk2.Tag = "ucnSkonto2"
                    ' ucnNettoTage closes the debtor block. The next line starts the creditor
                    ' account entries, which are followed by the five Kreditor-suffixed nodes.
                    Dim nodeZ7fNeT As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("4403") & " " & ColString("122")}, nodeB)   ' Netto Tage
                    nodeZ7fNeT.HasChildren = False
                    nodeZ7fNeT.Tag = "ucnNettoTage"
                    Dim nodeZ7g As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("116")}, nodeB)
                    nodeZ7g.HasChildren = False
                    nodeZ7g.Tag = "uctFibuKreditorKonto"
                    Dim nodeZ7h As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("114")}, nodeB)
                    nodeZ7h.HasChildren = False
                    nodeZ7h.Tag = "uchKontoKreditor"
                    ' Same suffix keys 118 to 122 as the five entries above, now with prefix 4404.
                    ' The Tags carry the Kreditor ending because the plain names are already taken
                    ' by the first five in this tab.
                    Dim nodeZ7hSkTa1 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("4404") & " " & ColString("118")}, nodeB)   ' Skonto Tage 1
                    nodeZ7hSkTa1.HasChildren = False
                    nodeZ7hSkTa1.Tag = "ucnSkontoTage1Kreditor"
                    Dim nodeZ7hSk1 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("4404") & " " & ColString("119")}, nodeB)   ' Skonto 1
                    nodeZ7hSk1.HasChildren = False
                    nodeZ7hSk1.Tag = "ucnSkonto1Kreditor"
                    Dim nodeZ7hSkTa2 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("4404") & " " & ColString("120")}, nodeB)   ' Skonto Tage 2
                    nodeZ7hSkTa2.HasChildren = False
                    nodeZ7hSkTa2.Tag = "ucnSkontoTage2Kreditor"
                    Dim nodeZ7hSk2 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("4404") & " " & ColString("121")}, nodeB)   ' Skonto 2
                    nodeZ7hSk2.HasChildren = False
                    nodeZ7hSk2.Tag = "ucnSkonto2Kreditor"
                    Dim nodeZ7hNeT As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("4404") & " " & ColString("122")}, nodeB)   ' Netto Tage
                    nodeZ7hNeT.HasChildren = False
                    nodeZ7hNeT.Tag = "ucnNettoTageKreditor"
                    ' The tax entries use 710, 711 and 712. uctDUNS_Nr, with key 4276, is appended
                    ' between 711 and 712, so the DUNS entry sits inside the tax group.
                    Dim nodeZ8 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("710")}, nodeB)
                    nodeZ8.HasChildren = False
                    nodeZ8.Tag = "uctSteuerNr"
                    Dim nodeZ9 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("711")}, nodeB)
                    nodeZ9.HasChildren = False
                    nodeZ9.Tag = "uctUID_Nr"
                    Dim nodeZ9b1 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("4276")}, nodeB)
                    nodeZ9b1.HasChildren = False
                    nodeZ9b1.Tag = "uctDUNS_Nr"
                    ' neu 12_2023
                    Dim nodeZ9c As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("712")}, nodeB)
                    nodeZ9c.HasChildren = False
                    nodeZ9c.Tag = "uchMWST"
                    ' neu 01_2024
                    Dim nodeZ9d As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("842")}, nodeB)
                    nodeZ9d.HasChildren = False
                    ' uchKatPreise is the last child of xtpAdresse2. Every field from
                    ' uctStrasse_LI down to this one belongs to that single tab.
                    nodeZ9d.Tag = "uchKatPreise"

                    ' The free fields use caption keys 1342 to 1371, but the tree order does not
                    ' follow the key order. The dates use 1342 to 1346, numbers 1 to 5 use 1347 to
                    ' 1351, and the texts use 1357 to 1361. The selections use 1362 to 1366 and
                    ' the remarks use 1367 to 1371. The tab caption itself is 1372.
                    nodeB = tlEingabe.AppendNode(New Object() {ColString("1372")}, nodeA) ' freie Felder
                    nodeB.HasChildren = False
                    ' xtpAdresse3 becomes the category's third child. Its fields are the free
                    ' fields followed by the two FTP groups.
                    nodeB.Tag = "xtpAdresse3"
                    'frei
                    Dim nodef1 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("1342")}, nodeB)
                    nodef1.HasChildren = False
                    nodef1.Tag = "ucdFreiDatum1"
                    ' The date entries begun above use keys 1342 to 1346, one key per field, in
                    ' tree order.
                    Dim nodef2 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("1343")}, nodeB)
                    nodef2.HasChildren = False
                    nodef2.Tag = "ucdFreiDatum2"
                    Dim nodef3 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("1344")}, nodeB)
                    nodef3.HasChildren = False
                    nodef3.Tag = "ucdFreiDatum3"
                    Dim nodef4 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("1345")}, nodeB)
                    nodef4.HasChildren = False
                    nodef4.Tag = "ucdFreiDatum4"
                    Dim nodef5 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("1346")}, nodeB)
                    nodef5.HasChildren = False
                    nodef5.Tag = "ucdFreiDatum5"
                    ' Numbers 1 to 5 follow directly with keys 1347 to 1351. Numbers 6 to 10 are
                    ' appended much later in this tab, after the selection entries.
                    Dim nodef6 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("1347")}, nodeB)
                    nodef6.HasChildren = False
                    nodef6.Tag = "ucnFreiNum1"
                    Dim nodef7 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("1348")}, nodeB)
                    nodef7.HasChildren = False
                    nodef7.Tag = "ucnFreiNum2"
                    Dim nodef8 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("1349")}, nodeB)
                    nodef8.HasChildren = False
                    nodef8.Tag = "ucnFreiNum3"
                    Dim nodef9 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("1350")}, nodeB)
                    nodef9.HasChildren = False
                    nodef9.Tag = "ucnFreiNum4"
                    Dim nodef10 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("1351")}, nodeB)
                    nodef10.HasChildren = False
                    nodef10.Tag = "ucnFreiNum5"
                    ' The five text entries use keys 1357 to 1361 in order, leaving 1352 to 1356
                    ' unused at this point in the tree.
                    Dim nodef11 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("1357")}, nodeB)
                    nodef11.HasChildren = False
                    nodef11.Tag = "uctFreiText1"
                    Dim nodef12 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("1358")}, nodeB)
                    nodef12.HasChildren = False
                    nodef12.Tag = "uctFreiText2"
                    Dim nodef13 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("1359")}, nodeB)
                    nodef13.HasChildren = False
                    nodef13.Tag = "uctFreiText3"
                    Dim nodef14 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("1360")}, nodeB)
                    nodef14.HasChildren = False
                    nodef14.Tag = "uctFreiText4"
                    Dim nodef15 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("1361")}, nodeB)
                    nodef15.HasChildren = False
                    nodef15.Tag = "uctFreiText5"
                    ' The five related-table fields use keys 2798 to 2802, one step per field, and
                    ' sit between the texts and the selections.
                    Dim nodef15a As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("2798")}, nodeB)
                    nodef15a.HasChildren = False
                    nodef15a.Tag = "uchRelTable1"
                    Dim nodef15b As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("2799")}, nodeB)
                    nodef15b.HasChildren = False
                    nodef15b.Tag = "uchRelTable2"
                    Dim nodef15c As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("2800")}, nodeB)
                    nodef15c.HasChildren = False
                    nodef15c.Tag = "uchRelTable3"
                    Dim nodef15d As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("2801")}, nodeB)
                    nodef15d.HasChildren = False
                    nodef15d.Tag = "uchRelTable4"
                    Dim nodef15e As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("2802")}, nodeB)
                    nodef15e.HasChildren = False
                    nodef15e.Tag = "uchRelTable5"

                    ' The five selection entries use 1362 to 1366, continuing straight on from the
                    ' text keys. In the tree, the related-table fields stand between the texts and
                    ' these selections.
                    Dim nodef16 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("1362")}, nodeB)
                    nodef16.HasChildren = False
                    nodef16.Tag = "uccFreiAuswahl1"
                    Dim nodef17 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("1363")}, nodeB)
                    nodef17.HasChildren = False
                    nodef17.Tag = "uccFreiAuswahl2"
                    Dim nodef18 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("1364")}, nodeB)
                    nodef18.HasChildren = False
                    nodef18.Tag = "uccFreiAuswahl3"
                    Dim nodef19 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("1365")}, nodeB)
                    nodef19.HasChildren = False
                    nodef19.Tag = "uccFreiAuswahl4"
                    Dim nodef20 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("1366")}, nodeB)
                    nodef20.HasChildren = False
                    nodef20.Tag = "uccFreiAuswahl5"
                    ' Numbers 6 to 10 take keys 1352 to 1356. By key they fall between FreiNum5
                    ' (1351) and FreiText1 (1357), but in the tree they come after the selection
                    ' fields.
                    Dim nodef21 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("1352")}, nodeB)
                    nodef21.HasChildren = False
                    nodef21.Tag = "ucnFreiNum6"
                    Dim nodef22 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("1353")}, nodeB)
                    nodef22.HasChildren = False
                    nodef22.Tag = "ucnFreiNum7"
                    Dim nodef23 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("1354")}, nodeB)
                    nodef23.HasChildren = False
                    nodef23.Tag = "ucnFreiNum8"
                    Dim nodef24 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("1355")}, nodeB)
                    nodef24.HasChildren = False
                    nodef24.Tag = "ucnFreiNum9"
                    Dim nodef25 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("1356")}, nodeB)
                    nodef25.HasChildren = False
                    nodef25.Tag = "ucnFreiNum10"
                    ' The five remark entries use 1367 to 1371, the highest free-field keys. They
                    ' are also the last free-field nodes before the FTP entries.
                    Dim nodef26 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("1367")}, nodeB)
                    nodef26.HasChildren = False
                    nodef26.Tag = "ucrFreiBemerkung1"
                    Dim nodef27 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("1368")}, nodeB)
                    nodef27.HasChildren = False
                    nodef27.Tag = "ucrFreiBemerkung2"
                    Dim nodef28 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("1369")}, nodeB)
                    nodef28.HasChildren = False
                    nodef28.Tag = "ucrFreiBemerkung3"
                    Dim nodef29 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("1370")}, nodeB)
                    nodef29.HasChildren = False
                    nodef29.Tag = "ucrFreiBemerkung4"
                    Dim nodef30 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("1371")}, nodeB)
                    nodef30.HasChildren = False
                    nodef30.Tag = "ucrFreiBemerkung5"

                    '' neue freie Felder 2_2024
                    Dim nodeF1N1 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("2184")}, nodeB)
                    nodeF1N1.HasChildren = False
                    nodeF1N1.Tag = "uctFTPHostUpload"
                    ' Together with the host entry above, the upload group uses keys 2184 to 2188
                    ' in tree order, with Tags ending in Upload. The download group below repeats
                    ' the sequence with Tags ending in Download.
                    Dim nodeF1N2 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("2185")}, nodeB)
                    nodeF1N2.HasChildren = False
                    nodeF1N2.Tag = "uctFTPPortUpload"
                    Dim nodeF1N3 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("2186")}, nodeB)
                    nodeF1N3.HasChildren = False
                    nodeF1N3.Tag = "uctFTPUserNameUpload"
                    Dim nodeF1N4 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("2187")}, nodeB)
                    nodeF1N4.HasChildren = False
                    nodeF1N4.Tag = "uctFTPPasswordUpload"
                    Dim nodeF1N5 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("2188")}, nodeB)
                    nodeF1N5.HasChildren = False
                    nodeF1N5.Tag = "uctFTPUploadOrdnerUpload"

                    ' The download group reuses the caption keys 2184 to 2187 of the upload group.
                    ' uctFTPHostUpload and uctFTPHostDownload therefore show the same text and
                    ' differ only in Tag. Only the folder entry has its own key, 2190 instead of
                    ' the 2188 used above.
                    Dim nodeF2N1 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("2184")}, nodeB)
                    nodeF2N1.HasChildren = False
                    nodeF2N1.Tag = "uctFTPHostDownload"
                    ' In tree position, the complete download group always follows the complete
                    ' upload group. Host, port, user and password appear in the same order in both
                    ' groups.
                    Dim nodeF2N2 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("2185")}, nodeB)
                    nodeF2N2.HasChildren = False
                    nodeF2N2.Tag = "uctFTPPortDownload"
                    Dim nodeF2N3 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("2186")}, nodeB)
                    nodeF2N3.HasChildren = False
                    nodeF2N3.Tag = "uctFTPUserNameDownload"
                    Dim nodeF2N4 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("2187")}, nodeB)
                    nodeF2N4.HasChildren = False
                    nodeF2N4.Tag = "uctFTPPasswordDownload"
                    ' This folder Tag reads uctFTPUploadOrdnerDownload, with UploadOrdner kept in
                    ' the middle. Any code matching on the Tag must use this exact string rather
                    ' than a name built from the other download Tags.
                    Dim nodeF2N5 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("2190")}, nodeB)
                    nodeF2N5.HasChildren = False
                    nodeF2N5.Tag = "uctFTPUploadOrdnerDownload"

                    ' Tab xtpWaldb. Its caption keys mostly run 301 to 310 and 44 to 53.
                    ' uchOrtsverbandWBV uses 2815, and the last three entries use 620, 106 and
                    ' 107, so key order gives no hint of tree order here either.
                    nodeB = tlEingabe.AppendNode(New Object() {ColString("22")}, nodeA) '""TAB A22 - WALDB"
                    nodeB.HasChildren = False
                    ' xtpWaldb is the category's fourth child. It is appended after the FTP
                    ' entries, so it follows xtpAdresse3 in the tree.
                    nodeB.Tag = "xtpWaldb"
                    ' Keys 301 to 305 run in step with tree order for the first five entries: the
                    ' two dates, the two areas and the house name.
                    Dim nodeAA As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("301")}, nodeB)
                    nodeAA.HasChildren = False
                    nodeAA.Tag = "ucdWBdatumEintritt"
                    Dim nodeAB As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("302")}, nodeB)
                    nodeAB.HasChildren = False
                    nodeAB.Tag = "ucdWBdatumAustritt"
                    Dim nodeAC As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("303")}, nodeB)
                    nodeAC.HasChildren = False
                    nodeAC.Tag = "ucnWBfleacheWald"
                    Dim nodeAD As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("304")}, nodeB)
                    nodeAD.HasChildren = False
                    nodeAD.Tag = "ucnWBfleacheGesamt"
                    Dim nodeAE As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("305")}, nodeB)
                    nodeAE.HasChildren = False
                    nodeAE.Tag = "uctWBhausname"
                    Dim nodeAF As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("306")}, nodeB)
                    nodeAF.HasChildren = False
                    nodeAF.Tag = "uctWBortsverband"
                    Dim nodeAG As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("307")}, nodeB)
                    nodeAG.HasChildren = False
                    nodeAG.Tag = "uchWBmitgliedsart"
                    ' uchOrtsverbandWBV (2815) is placed right after the membership-type
                    ' selection, between the entries with keys 307 and 308.
                    Dim nodeAG1 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("2815")}, nodeB)    ' WBV
                    nodeAG1.HasChildren = False
                    nodeAG1.Tag = "uchOrtsverbandWBV"
                    Dim nodeAH As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("308")}, nodeB)
                    nodeAH.HasChildren = False
                    nodeAH.Tag = "uctWBaustrittsgrund"
                    Dim nodeAI As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("309")}, nodeB)
                    nodeAI.HasChildren = False
                    nodeAI.Tag = "uchWBeigentumsart"
                    ' uchWBadrWbFbg uses key 44 and sits between 309 and 310. The entries after
                    ' ucrWBbemerkung use 46 to 53, and key 45 does not appear in this tab.
                    Dim nodeAJ As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("44")}, nodeB)
                    nodeAJ.HasChildren = False
                    nodeAJ.Tag = "uchWBadrWbFbg"
                    Dim nodeAK As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("310")}, nodeB)
                    nodeAK.HasChildren = False
                    nodeAK.Tag = "ucrWBbemerkung"
                    Dim nodeAL As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("46")}, nodeB)
                    nodeAL.HasChildren = False
                    nodeAL.Tag = "uctWBzusForstamt"
                    Dim nodeAM As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("47")}, nodeB)
                    nodeAM.HasChildren = False
                    nodeAM.Tag = "uctWBzusRevier"
                    ' uccWBobmann and uccWBobmannStv use keys 48 and 49 and sit next to each
                    ' other, followed by uccWBvorstand (50).
                    Dim nodeAN As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("48")}, nodeB)
                    nodeAN.HasChildren = False
                    nodeAN.Tag = "uccWBobmann"
                    Dim nodeAO As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("49")}, nodeB)
                    nodeAO.HasChildren = False
                    nodeAO.Tag = "uccWBobmannStv"
                    Dim nodeAP As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("50")}, nodeB)
                    nodeAP.HasChildren = False
                    nodeAP.Tag = "uccWBvorstand"
                    ' The three distributor flags use 51, 52 and 53 in order. Their Tags differ
                    ' only in the trailing digit, so that digit alone tells them apart within a
                    ' category.
                    Dim nodeAQ As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("51")}, nodeB)
                    nodeAQ.HasChildren = False
                    nodeAQ.Tag = "uccWBverteiler1"
                    Dim nodeAR As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("52")}, nodeB)
                    nodeAR.HasChildren = False
                    nodeAR.Tag = "uccWBverteiler2"
                    Dim nodeAS As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("53")}, nodeB)
                    nodeAS.HasChildren = False
                    nodeAS.Tag = "uccWBverteiler3"
                    ' neu 12_2023
                    Dim nodeAS1 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("620")}, nodeB)    ' forderfähig
                    nodeAS1.HasChildren = False
                    nodeAS1.Tag = "uccForderfahig"
                    Dim nodeAS2 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("106")}, nodeB)
                    nodeAS2.HasChildren = False
                    nodeAS2.Tag = "uccIstBankeinBeitrag"
                    Dim nodeAS3 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("107")}, nodeB)
                    nodeAS3.HasChildren = False
                    nodeAS3.Tag = "uccIstRechnungBeitrag"

                    ' Tab xtpZert. ucnZertProzent is placed between uctZertNr and ucdZertDatumBis,
                    ' so its position in the tree differs from the order of its caption key 1877.
                    nodeB = tlEingabe.AppendNode(New Object() {ColString("24")}, nodeA) '""TAB A24 - ZERT"
                    nodeB.HasChildren = False
                    ' xtpZert is the fifth tab. It receives four fields in this order: uctZertNr,
                    ' ucnZertProzent, ucdZertDatumBis and ucrZertBemerkung.
                    nodeB.Tag = "xtpZert"
                    Dim nodeBA As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("34")}, nodeB)
                    nodeBA.HasChildren = False
                    nodeBA.Tag = "uctZertNr"


                    ' neuer 4_2025 
                    Dim nodeBAa As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("1877")}, nodeB)
                    nodeBAa.HasChildren = False
                    nodeBAa.Tag = "ucnZertProzent"

                    ' The validity date (197) and the remark (1969) close this tab. Like 1877
                    ' above, their keys do not follow tree order.
                    Dim nodeBB As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("197")}, nodeB)
                    nodeBB.HasChildren = False
                    nodeBB.Tag = "ucdZertDatumBis"
                    Dim nodeBC As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("1969")}, nodeB)
                    nodeBC.HasChildren = False
                    nodeBC.Tag = "ucrZertBemerkung"

                    ' Tab xtpBeitrage. Keys 128 to 132 appear in the order 128, 132, 129, 130,
                    ' 131, followed by ucnBeitragMin with key 2875.
                    nodeB = tlEingabe.AppendNode(New Object() {ColString("25")}, nodeA) '""TAB A25 - BEITR"
                    nodeB.HasChildren = False
                    nodeB.Tag = "xtpBeitrage"
                    Dim nodeCA As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("128")}, nodeB)
                    nodeCA.HasChildren = False
                    nodeCA.Tag = "ucnFixBeitrag"
                    Dim nodeCB As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("132")}, nodeB)
                    nodeCB.HasChildren = False
                    nodeCB.Tag = "ucnFlachenBeitrag"
                    Dim nodeCC As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("129")}, nodeB)
                    nodeCC.HasChildren = False
                    nodeCC.Tag = "ucnFlache"
                    Dim nodeCD As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("130")}, nodeB)
                    nodeCD.HasChildren = False
                    nodeCD.Tag = "ucnWeitere"
                    Dim nodeCE As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("131")}, nodeB)
                    nodeCE.HasChildren = False
                    nodeCE.Tag = "uccAngefangene"

                    ' neuer 4_2025 
                    Dim nodeCE1 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("2875")}, nodeB)
                    nodeCE1.HasChildren = False
                    nodeCE1.Tag = "ucnBeitragMin"

                    nodeB = tlEingabe.AppendNode(New Object() {ColString("171")}, nodeA) '""TAB A171 - GEBUEHREN"
                    nodeB.HasChildren = False
                    ' xtpGebuhren is the seventh tab and the smallest. It has two fields, which
                    ' use the consecutive keys 199 and 200.
                    nodeB.Tag = "xtpGebuhren"
                    Dim nodeDA As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("199")}, nodeB)
                    nodeDA.HasChildren = False
                    nodeDA.Tag = "ucnGebuhrWert"
                    Dim nodeDB As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("200")}, nodeB)
                    nodeDB.HasChildren = False
                    nodeDB.Tag = "uctGebuhrKennzeich"


                    ' Lagerplatz
                    nodeB = tlEingabe.AppendNode(New Object() {ColString("2142")}, nodeA)
                    ' Tab xtpLagerplatz has caption key 2142. Its five fields use 2144, 2145,
                    ' 2151, 2146 and 2148 in tree order.
                    nodeB.HasChildren = False
                    ' As with every other tab, the Tag is set after HasChildren and before any
                    ' field is appended. This tab is the category's eighth child.
                    nodeB.Tag = "xtpLagerplatz"

                    ' By name, the first three storage entries mirror the street, postcode and
                    ' town fields of xtpAdresse1. They have their own caption keys and Tags, so
                    ' both sets appear under every category.
                    Dim nodeFF1 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("2144")}, nodeB)
                    nodeFF1.HasChildren = False
                    nodeFF1.Tag = "uctLagerStrasse"
                    Dim nodeFF2 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("2145")}, nodeB)
                    nodeFF2.HasChildren = False
                    nodeFF2.Tag = "uctLagerPLZ"
                    Dim nodeFF3 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("2151")}, nodeB)
                    nodeFF3.HasChildren = False
                    nodeFF3.Tag = "uctLagerOrt"
                    Dim nodeFF4 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("2146")}, nodeB)
                    nodeFF4.HasChildren = False
                    nodeFF4.Tag = "uctLagerTechEmail"
                    Dim nodeFF5 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("2148")}, nodeB)
                    nodeFF5.HasChildren = False
                    nodeFF5.Tag = "uchLagerBundesland"

                    ' Tab xtpBank. Besides caption 165, which it shares with the first tab, its
                    ' keys are spread between 66 and 4024. The last node, uccBankGutschrift2, uses
                    ' 4024 and follows uccBankBeitrage.
                    nodeB = tlEingabe.AppendNode(New Object() {ColString("20")}, nodeA) '""TAB A20 - BANK"
                    nodeB.HasChildren = False
                    ' xtpBank is the ninth and last tab appended per category. Its field nodes are
                    ' the last ones added before the If block closes.
                    nodeB.Tag = "xtpBank"
                    ' ucnBLZ (177) comes first, ahead of the BIC, account and IBAN entries, which
                    ' use keys 66, 67 and 68 in that order.
                    Dim nodeDC As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("177")}, nodeB)
                    nodeDC.HasChildren = False
                    nodeDC.Tag = "ucnBLZ"
                    Dim nodeDD As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("66")}, nodeB)
                    nodeDD.HasChildren = False
                    nodeDD.Tag = "uctBIC"
                    Dim nodeDE As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("67")}, nodeB)
                    nodeDE.HasChildren = False
                    nodeDE.Tag = "uctKonto"
                    Dim nodeDF As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("68")}, nodeB)
                    nodeDF.HasChildren = False
                    nodeDF.Tag = "uctIBAN"
                    ' uctKontoinhaber uses 70, skipping 69. It is followed by the mandate number
                    ' (987), creditor ID (1476) and currency (3312), each appended in turn.
                    Dim nodeDG As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("70")}, nodeB)
                    nodeDG.HasChildren = False
                    nodeDG.Tag = "uctKontoinhaber"
                    ' uctMandatNr and uctGlaubigerID follow the account holder. Both are placed
                    ' only by their line position among the bank entries.
                    Dim nodeDH As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("987")}, nodeB)
                    nodeDH.HasChildren = False
                    nodeDH.Tag = "uctMandatNr"
                    ' 12_2023
                    Dim nodeDH1 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("1476")}, nodeB)
                    nodeDH1.HasChildren = False
                    nodeDH1.Tag = "uctGlaubigerID"
                    ' 11_2024 Währung Bank
                    Dim nodeDH2 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("3312")}, nodeB)
                    nodeDH2.HasChildren = False
                    nodeDH2.Tag = "uchWahrung"
                    ' The bank remark and the two validity dates use 174, 172 and 173, remark
                    ' first. The dates therefore appear after the remark in the tree, although
                    ' their keys are lower.
                    Dim nodeDI As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("174")}, nodeB)
                    nodeDI.HasChildren = False
                    nodeDI.Tag = "ucrBankBemerkung"
                    Dim nodeDJ As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("172")}, nodeB)
                    nodeDJ.HasChildren = False
                    nodeDJ.Tag = "ucdBankDatVon"
                    Dim nodeDK As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("173")}, nodeB)
                    nodeDK.HasChildren = False
                    nodeDK.Tag = "ucdBankDatBis"
                    Dim nodeDL As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("165")}, nodeB)
                    nodeDL.HasChildren = False
                    nodeDL.Tag = "uccBankUnzulassig"
                    ' 4_2025
                    Dim nodeDM As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("3317")}, nodeB)
                    nodeDM.HasChildren = False
                    nodeDM.Tag = "uccBankRechnung"
                    Dim nodeDN As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("3318")}, nodeB)
                    nodeDN.HasChildren = False
                    nodeDN.Tag = "uccBankGutschrift"
                    Dim nodeDO As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("3319")}, nodeB)
                    nodeDO.HasChildren = False
                    nodeDO.Tag = "uccBankBeitrage"
                    ' uccBankGutschrift2 is the final node appended for a category. After it the
                    ' If block closes, and the next loop pass clears nodeA and looks up the next
                    ' category.
                    Dim nodeDN2 As TreeListNode = tlEingabe.AppendNode(New Object() {ColString("4024")}, nodeB)
                    nodeDN2.HasChildren = False
                    nodeDN2.Tag = "uccBankGutschrift2"
                End If
            Next
            ' No node refers to dt. Its rows only supplied the TYP used to build the lookup key,
            ' while captions come from ColString and Tags are string literals.
            dt = Nothing
        End With
    End Sub

#End Region


End Class
