' Builds the tlEingabe tree of input fields under header nodes found by FindNode. It then loads
' and saves per-field flags (input, mandatory, mobile) in table EINST_FELD_EING_PLICHT. The
' Add...Nodes methods append group and leaf nodes whose caption is item 0 and whose Tag is item 1
' of each field record. EingPlicht walks the tree recursively, choosing a query per branch, and
' hands leaf collections to EingPlicht2, which fills the Eingabe, Plicht, Mobile, ID and OLD
' columns. On save, all rows are deleted and Save_EingPlicht reinserts rows from the node tags
' inside one transaction, so those tags are the keys both loading and saving depend on.
Partial Public Class F_A_Eingabe_PlichtN
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Returns without touching the tree when the goods list or the order field list is empty, or
    ''' when no AUFTRAGE node exists. Otherwise it appends four group nodes under that node and
    ''' routes each order field record to one of them by its item 2.
    ''' </summary>
    Private Sub AddAuftragNodes()
        Dim cvermrec1 As ArrayList = c_verm.Eingabe_Feld_Waren("AUFTRAG_KOPF_WAREN")
        If cvermrec1.Count = 0 Then
            Exit Sub
        End If

        Dim tlnKopf As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing
        FindNode(tlEingabe.Nodes, tlnKopf, "AUFTRAGE")
        If IsNothing(tlnKopf) = True Then
            Exit Sub
        End If

        Dim crecP As ArrayList = C_Auftrag.Eingabe_Feld
        If crecP.Count = 0 Then
            Exit Sub
        End If

        ' HasChildren True gives each group an expand button even before children are appended;
        ' the Tag names the group and becomes the parent tag seen by Save_EingPlicht.
        Dim tlnAuftrag As DevExpress.XtraTreeList.Nodes.TreeListNode = tlEingabe.AppendNode(New Object() {ColString.Item("1725")}, tlnKopf)
        tlnAuftrag.HasChildren = True
        tlnAuftrag.Tag = "xtpAnfrage"
        Dim tlnAuftragWO As DevExpress.XtraTreeList.Nodes.TreeListNode = tlEingabe.AppendNode(New Object() {ColString.Item("2119")}, tlnKopf)
        tlnAuftragWO.HasChildren = True
        tlnAuftragWO.Tag = "xtpAuftragWO"
        Dim tlnAuftragFrei As DevExpress.XtraTreeList.Nodes.TreeListNode = tlEingabe.AppendNode(New Object() {ColString.Item("2120")}, tlnKopf)
        tlnAuftragFrei.HasChildren = True
        tlnAuftragFrei.Tag = "xtpAuftragFrei"

        Dim tlnWaren As DevExpress.XtraTreeList.Nodes.TreeListNode = tlEingabe.AppendNode(New Object() {ColString.Item("1183")}, tlnKopf)
        tlnWaren.HasChildren = True
        tlnWaren.Tag = "xtpWaren"
        For cntP As Integer = 0 To crecP.Count - 1
            ' Records whose item 2 is not KOPF, WO or FREI match no Case and get no node; for
            ' example, a record with item 2 "WO" is appended under tlnAuftragWO.
            Select Case crecP.Item(cntP)(2)
                Case "KOPF"
                    Dim tlnP As DevExpress.XtraTreeList.Nodes.TreeListNode = tlEingabe.AppendNode(New Object() {crecP.Item(cntP)(0)}, tlnAuftrag)
                    tlnP.HasChildren = False
                    tlnP.Tag = crecP.Item(cntP)(1)
                Case "WO"
                    Dim tlnP As DevExpress.XtraTreeList.Nodes.TreeListNode = tlEingabe.AppendNode(New Object() {crecP.Item(cntP)(0)}, tlnAuftragWO)
                    tlnP.HasChildren = False
                    tlnP.Tag = crecP.Item(cntP)(1)
                Case "FREI"
                    Dim tlnP As DevExpress.XtraTreeList.Nodes.TreeListNode = tlEingabe.AppendNode(New Object() {crecP.Item(cntP)(0)}, tlnAuftragFrei)
                    tlnP.HasChildren = False
                    tlnP.Tag = crecP.Item(cntP)(1)
            End Select
        Next

        ' All goods fields go under tlnWaren, in the order of the list.
        For cntP As Integer = 0 To cvermrec1.Count - 1
            Dim tlnP As DevExpress.XtraTreeList.Nodes.TreeListNode = tlEingabe.AppendNode(New Object() {cvermrec1.Item(cntP)(0)}, tlnWaren)
            tlnP.HasChildren = False
            tlnP.Tag = cvermrec1.Item(cntP)(1)
        Next
    End Sub

    ''' <summary>
    ''' For each row of the T_KAT_ADRESS query that has a matching HOLZVERTRAGE_&lt;TYP&gt; node,
    ''' appends Kopfdaten, Waren, Mengen and Preise groups. The header, quantity and price lists are
    ''' shared by all types; only the goods list depends on TYP.
    ''' </summary>
    Private Sub AddVertragNodes()
        Dim crecP As ArrayList = c_vertrag.Eingabe_Feld
        If crecP.Count = 0 Then
            Exit Sub
        End If
        ' Unlike crecP, these two lists are not checked for emptiness; an empty one just leaves
        ' its group without leaves.
        Dim crecP2 As ArrayList = c_vertrag.Eingabe_Feld_Mengen
        Dim crecP3 As ArrayList = c_vertrag.Eingabe_Feld_Preise

        ' Verträge erfassen
        Dim tdta As DataTable = DorlaVex.C_Data.Table("SELECT ISNULL(ISNULL(BEZEICHNUNG_VERTRAG,LANG),KURZ) AS LANG,TYP,  ISNULL(IST_AUSGANGSRECHNUNG,0) AS IST_AUSGANGSRECHNUNG , ISNULL(IST_WALDBESITZER,0) AS IST_WALDBESITZER  FROM T_KAT_ADRESS WHERE ISNULL(UNZULASSIG,0)=0 And ISNULL(IST_RECHNUNG,0)=1 ORDER BY LDNR")
        Dim cvermrec1 As ArrayList
        For cntV As Integer = 0 To tdta.Rows.Count - 1
            Dim ltyp1 As String = tdta.Rows(cntV).Item("TYP").ToString
            ' The goods list is read per type, for example VERTRAG_KOPF_A for TYP "A", and it is
            ' read before the node check, so it is also fetched for types that are skipped.
            cvermrec1 = c_verm.Eingabe_Feld_Waren("VERTRAG_KOPF_" & ltyp1)

            Dim tlnKopf As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing
            ' A type without a tree node is skipped with Continue For, so the remaining types are
            ' still processed.
            FindNode(tlEingabe.Nodes, tlnKopf, "HOLZVERTRAGE_" & ltyp1)
            If IsNothing(tlnKopf) = True Then
                Continue For
            End If

            Dim tlnP As DevExpress.XtraTreeList.Nodes.TreeListNode = tlEingabe.AppendNode(New Object() {ColString.Item("797")}, tlnKopf)
            tlnP.HasChildren = True
            tlnP.Tag = "xtpKopfdaten"
            For cntP As Integer = 0 To crecP.Count - 1
                Dim tlnKP As DevExpress.XtraTreeList.Nodes.TreeListNode = tlEingabe.AppendNode(New Object() {crecP.Item(cntP)(0)}, tlnP)
                tlnKP.HasChildren = False
                tlnKP.Tag = crecP.Item(cntP)(1)
            Next

            ' tlnP is reused for each new group, so each following loop appends to the group
            ' created just before it.
            tlnP = tlEingabe.AppendNode(New Object() {ColString.Item("1183")}, tlnKopf)
            tlnP.HasChildren = True
            tlnP.Tag = "xtpWaren"
            For cntP As Integer = 0 To cvermrec1.Count - 1
                Dim tlnKP As DevExpress.XtraTreeList.Nodes.TreeListNode = tlEingabe.AppendNode(New Object() {cvermrec1.Item(cntP)(0)}, tlnP)
                tlnKP.HasChildren = False
                tlnKP.Tag = cvermrec1.Item(cntP)(1)
            Next

            'Mengen 
            tlnP = tlEingabe.AppendNode(New Object() {ColString.Item("798")}, tlnKopf)
            tlnP.HasChildren = True
            tlnP.Tag = "xtpMengen"
            For cntP As Integer = 0 To crecP2.Count - 1
                Dim tlnKP As DevExpress.XtraTreeList.Nodes.TreeListNode = tlEingabe.AppendNode(New Object() {crecP2.Item(cntP)(0)}, tlnP)
                tlnKP.HasChildren = False
                tlnKP.Tag = crecP2.Item(cntP)(1)
            Next

            ' 05.04.2024 art 5112
            ' Rechtliche Mengen - Habart
            If CBool(tdta.Rows(cntV).Item("IST_WALDBESITZER").ToString) Then

                ' These two entries are added only for rows whose IST_WALDBESITZER is set, and
                ' they hang under the Mengen group. Because their uc tags sit under the xtp-tagged
                ' parent, Save_EingPlicht stores them with MODULE xtpMengen and TREEVIEW taken
                ' from the contract head node.
                Dim tlnRM As DevExpress.XtraTreeList.Nodes.TreeListNode = tlEingabe.AppendNode(New Object() {ColString.Item("1970")}, tlnP)
                tlnRM.HasChildren = False
                tlnRM.Tag = "uchHabArt"

                ' Rechtliche Mengen - Reltable1
                tlnRM = tlEingabe.AppendNode(New Object() {ColString.Item("4435")}, tlnP)
                tlnRM.HasChildren = False
                tlnRM.Tag = "uchReltable1"

            End If

            'Preise
            tlnP = tlEingabe.AppendNode(New Object() {ColString.Item("799")}, tlnKopf)
            tlnP.HasChildren = True
            tlnP.Tag = "xtpPreise"
            For cntP As Integer = 0 To crecP3.Count - 1
                Dim tlnKP As DevExpress.XtraTreeList.Nodes.TreeListNode = tlEingabe.AppendNode(New Object() {crecP3.Item(cntP)(0)}, tlnP)
                tlnKP.HasChildren = False
                tlnKP.Tag = crecP3.Item(cntP)(1)
            Next

        Next

        tdta = Nothing

    End Sub

    ''' <summary>
    ''' Unlike the order and contract methods, retags the found header node itself and appends the
    ''' fields directly under it, with no group level.
    ''' </summary>
    Private Sub AddMaschinenbuchNodes()
        Dim cvermrec1 As ArrayList = CalneRio.C_Stammdaten.Eingabe_Feld_Maschinenbuch
        If cvermrec1.Count = 0 Then
            Exit Sub
        End If

        Dim tlnKopf As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing
        FindNode(tlEingabe.Nodes, tlnKopf, "MASCHINENBUCH")
        If IsNothing(tlnKopf) = True Then
            Exit Sub
        End If
        ' The header's tag is overwritten after FindNode matched it, so Save_EingPlicht sees this
        ' xtp value as the parent tag of these fields.
        tlnKopf.Tag = "xtpMASCHINENBUCH"

        For cntP As Integer = 0 To cvermrec1.Count - 1
            Dim tlnP As DevExpress.XtraTreeList.Nodes.TreeListNode = tlEingabe.AppendNode(New Object() {cvermrec1.Item(cntP)(0)}, tlnKopf)
            tlnP.HasChildren = False
            tlnP.Tag = cvermrec1.Item(cntP)(1)
        Next
    End Sub

    ''' <summary>
    ''' Same pattern as AddMaschinenbuchNodes, using the WARENKATALOG header retagged as
    ''' xtpWARENKATALOG.
    ''' </summary>
    Private Sub AddWarenkatalogNodes()
        Dim cvermrec1 As ArrayList = CalneRio.C_Stammdaten.Eingabe_Feld_Warenkatalog
        If cvermrec1.Count = 0 Then
            Exit Sub
        End If

        Dim tlnKopf As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing
        FindNode(tlEingabe.Nodes, tlnKopf, "WARENKATALOG")
        If IsNothing(tlnKopf) = True Then
            Exit Sub
        End If
        tlnKopf.Tag = "xtpWARENKATALOG"

        For cntP As Integer = 0 To cvermrec1.Count - 1
            Dim tlnP As DevExpress.XtraTreeList.Nodes.TreeListNode = tlEingabe.AppendNode(New Object() {cvermrec1.Item(cntP)(0)}, tlnKopf)
            tlnP.HasChildren = False
            tlnP.Tag = cvermrec1.Item(cntP)(1)
        Next
    End Sub
    ''' <summary>
    ''' Same pattern as AddMaschinenbuchNodes, using the T_GEMARKUNG header retagged as
    ''' xtpT_GEMARKUNG.
    ''' </summary>
    Private Sub AddGemarkungNodes()
        Dim cvermrec1 As ArrayList = CalneRio.C_Stammdaten.Eingabe_Feld_Germarkung
        If cvermrec1.Count = 0 Then
            Exit Sub
        End If

        Dim tlnKopf As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing
        FindNode(tlEingabe.Nodes, tlnKopf, "T_GEMARKUNG")
        If IsNothing(tlnKopf) = True Then
            Exit Sub
        End If
        tlnKopf.Tag = "xtpT_GEMARKUNG"


        For cntP As Integer = 0 To cvermrec1.Count - 1
            Dim tlnP As DevExpress.XtraTreeList.Nodes.TreeListNode = tlEingabe.AppendNode(New Object() {cvermrec1.Item(cntP)(0)}, tlnKopf)
            tlnP.HasChildren = False
            tlnP.Tag = cvermrec1.Item(cntP)(1)
        Next
    End Sub

    ''' <summary>
    ''' Same pattern as AddMaschinenbuchNodes, using the T_QUASATOR header retagged as
    ''' xtpT_QUASATOR.
    ''' </summary>
    Private Sub AddQuasatorNodes()
        Dim cvermrec1 As ArrayList = CalneRio.C_Stammdaten.Eingabe_Feld_Quasator
        If cvermrec1.Count = 0 Then
            Exit Sub
        End If

        Dim tlnKopf As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing
        FindNode(tlEingabe.Nodes, tlnKopf, "T_QUASATOR")
        If IsNothing(tlnKopf) = True Then
            Exit Sub
        End If
        tlnKopf.Tag = "xtpT_QUASATOR"

        For cntP As Integer = 0 To cvermrec1.Count - 1
            Dim tlnP As DevExpress.XtraTreeList.Nodes.TreeListNode = tlEingabe.AppendNode(New Object() {cvermrec1.Item(cntP)(0)}, tlnKopf)
            tlnP.HasChildren = False
            tlnP.Tag = cvermrec1.Item(cntP)(1)
        Next
    End Sub

    ''' <summary>
    ''' Same pattern as AddMaschinenbuchNodes, using the T_KLR_PROJEKT header retagged as
    ''' xtpT_KLR_PROJEKT.
    ''' </summary>
    Private Sub AddProjektNodes()
        Dim cvermrec1 As ArrayList = CalneRio.C_Stammdaten.Eingabe_Feld_Projekt
        If cvermrec1.Count = 0 Then
            Exit Sub
        End If

        Dim tlnKopf As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing
        FindNode(tlEingabe.Nodes, tlnKopf, "T_KLR_PROJEKT")
        If IsNothing(tlnKopf) = True Then
            Exit Sub
        End If
        tlnKopf.Tag = "xtpT_KLR_PROJEKT"

        For cntP As Integer = 0 To cvermrec1.Count - 1
            Dim tlnP As DevExpress.XtraTreeList.Nodes.TreeListNode = tlEingabe.AppendNode(New Object() {cvermrec1.Item(cntP)(0)}, tlnKopf)
            tlnP.HasChildren = False
            tlnP.Tag = cvermrec1.Item(cntP)(1)
        Next
    End Sub

    ''' <summary>
    ''' Converts the value to a string and doubles each single quote, so it can sit inside a quoted
    ''' SQL literal; for example, O'Neil becomes O''Neil.
    ''' </summary>
    Private Shared Function SqlText(ByVal pValue As Object) As String
        Return Convert.ToString(pValue).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Recursive walk whose mode is chosen by pTreeViewTag. With "xtpHabdaten", each child's leaves
    ''' are loaded filtered by ID_T_ERFASSUNGSART equal to the child's tag. With another non-empty
    ''' tag, rows are loaded by TREEVIEW equal to that tag and MODULE equal to the child's tag. With
    ''' an empty tag, nodes are matched against pDtByRef to decide how to descend.
    ''' </summary>
    Private Sub EingPlicht(ByRef pTLNbyRef As DevExpress.XtraTreeList.Nodes.TreeListNodes, ByRef pDtByRef As DataTable, pTreeViewTag As String)

        For cntP As Integer = 0 To pTLNbyRef.Count - 1
            Dim ltag1 As String = pTLNbyRef(cntP).Tag
            If pTreeViewTag = "xtpHabdaten" Then
                Dim ptln As DevExpress.XtraTreeList.Nodes.TreeListNodes = pTLNbyRef(cntP).Nodes
                Dim pdt As DataTable = DorlaVex.C_Data.Table("SELECT ID,FELD,EINGABE,PLICHT,MOBILE FROM EINST_FELD_EING_PLICHT WHERE TREEVIEW = 'HAB' AND MODULE = 'xtpHabdaten' AND ID_T_ERFASSUNGSART = " & ltag1)
                EingPlicht2(ptln, pdt)
            ElseIf ltag1 = "xtpHabdaten" Then
                ' The child count is converted to Boolean, so any non-zero count counts as True.
                If pTLNbyRef(cntP).Nodes.Count Then
                    Dim ptln As DevExpress.XtraTreeList.Nodes.TreeListNodes = pTLNbyRef(cntP).Nodes
                    EingPlicht(ptln, pDtByRef, ltag1)
                End If
            ElseIf pTreeViewTag <> "" Then
                Dim ptln As DevExpress.XtraTreeList.Nodes.TreeListNodes = pTLNbyRef(cntP).Nodes
                Dim pdt As DataTable = DorlaVex.C_Data.Table("SELECT ID,FELD,EINGABE,PLICHT,MOBILE FROM EINST_FELD_EING_PLICHT WHERE TREEVIEW = '" & SqlText(pTreeViewTag) & "' AND MODULE = '" & SqlText(ltag1) & "'")
                EingPlicht2(ptln, pdt)
            Else
                ' If pDtByRef holds a row whose FELD equals this node's tag, the children are
                ' processed with this tag as TREEVIEW. Otherwise they are walked again in
                ' empty-tag mode.
                Dim crecP3 As List(Of DataRow) = (From DRW In pDtByRef Where DRW("FELD") = ltag1).ToList
                If pTLNbyRef(cntP).Nodes.Count Then
                    If crecP3.Count = 0 Then
                        pTreeViewTag = ""
                    Else
                        pTreeViewTag = ltag1
                    End If
                    Dim ptln As DevExpress.XtraTreeList.Nodes.TreeListNodes = pTLNbyRef(cntP).Nodes
                    EingPlicht(ptln, pDtByRef, pTreeViewTag)
                    ' pTreeViewTag is reused by later siblings in this loop; without the reset,
                    ' the next sibling would wrongly take the non-empty-tag branch.
                    pTreeViewTag = ""
                End If
            End If
            ' These defaults are written to every node in the collection, whatever branch ran.
            ' Group nodes therefore always read Eingabe True and Plicht False, while leaf values
            ' come from EingPlicht2.
            pTLNbyRef(cntP)("Eingabe") = True
            pTLNbyRef(cntP)("Plicht") = False
            pTLNbyRef(cntP)("Mobile") = False
            pTLNbyRef(cntP)("ID") = 0
            ' "10" has the same form EingPlicht2 builds for Eingabe True and Plicht False.
            pTLNbyRef(cntP)("OLD") = "10"
        Next

    End Sub

    ''' <summary>
    ''' Sets each node from the first row of PDTByRef whose FELD equals its tag and does not descend
    ''' into children. With no matching row, the defaults stay: Eingabe True, Plicht and Mobile
    ''' False, ID 0.
    ''' </summary>
    Private Sub EingPlicht2(ByRef pTlnByRef As DevExpress.XtraTreeList.Nodes.TreeListNodes, ByRef PDTByRef As DataTable)

        For cntP As Integer = 0 To pTlnByRef.Count - 1
            Dim ltag1 As String = pTlnByRef(cntP).Tag
            Dim lEingabe As Boolean = True
            Dim lPlicht As Boolean = False
            Dim lMobile As Boolean = False
            Dim lid As Integer = 0
            Dim crecP3 As List(Of DataRow) = (From DRW In PDTByRef Where DRW("FELD") = ltag1).ToList
            If crecP3.Count > 0 Then
                ' A matching row with NULL EINGABE yields False, unlike the True default used when
                ' no row matches.
                If IsDBNull(crecP3(0).Item("EINGABE")) Then
                    lEingabe = False
                Else
                    lEingabe = crecP3(0).Item("EINGABE")
                End If
                If IsDBNull(crecP3(0).Item("PLICHT")) Then
                    lPlicht = False
                Else
                    lPlicht = crecP3(0).Item("PLICHT")
                End If
                If IsDBNull(crecP3(0).Item("MOBILE")) Then
                    lMobile = False
                Else
                    lMobile = crecP3(0).Item("MOBILE")
                End If
                If Not IsDBNull(crecP3(0).Item("ID")) Then
                    lid = crecP3(0).Item("ID")
                End If
            End If
            pTlnByRef(cntP)("Eingabe") = lEingabe
            pTlnByRef(cntP)("Plicht") = lPlicht
            pTlnByRef(cntP)("Mobile") = lMobile
            pTlnByRef(cntP)("ID") = lid
            ' Concatenates two digits, for example Eingabe True and Plicht False give "10"; Mobile
            ' takes no part in this value.
            pTlnByRef(cntP)("OLD") = IIf(lEingabe, 1, 0) & IIf(lPlicht, 1, 0)
        Next
    End Sub

    ''' <summary>
    ''' Depth-first: each node's row is inserted before its children are visited. The statement form
    ''' depends on the tag prefix and on the parent's tag.
    ''' </summary>
    Private Sub Save_EingPlicht(ByRef pTLNbyRef As DevExpress.XtraTreeList.Nodes.TreeListNodes)

        For cntP As Integer = 0 To pTLNbyRef.Count - 1
            ' Insert statement für Tabelle EINST_FELD_EING_PLICHT 
            ' ID (autoincrement)
            'TREEVIEW= Tag vom übergeordneten Namen: Ausnahmen:  für uc... TREEVIEW= Tag vom übernächsten, Module= Tag vom übergeordneten Namen
            ' MODULE= Tag vom übergeordneten Namen
            ' FELD= Tag vom Knoten
            ' EINGABE = Eingabe vom Knoten
            ' PLICHT = Plicht vom Knoten
            ' MOBILE = MOBILE vom Knoten
            Dim ltext1 As String = ""
            ' Root nodes have no parent and get no row, but the jump to the label still lets their
            ' children be saved.
            If IsNothing(pTLNbyRef(cntP).ParentNode) Then
                GoTo _1_Save_Node
            End If

            ' For a uc tag under an xtp parent, such as uchHabArt under xtpMengen, FELD is the
            ' node's tag, MODULE is the parent's tag and TREEVIEW is the grandparent's tag.
            If Strings.Left(pTLNbyRef(cntP).Tag, 2) = "uc" And Strings.Left(pTLNbyRef(cntP).ParentNode.Tag, 3) = "xtp" Then
                ltext1 = String.Format("INSERT INTO EINST_FELD_EING_PLICHT (TREEVIEW,MODULE,FELD,EINGABE,PLICHT,MOBILE) VALUES ('{0}','{1}','{2}',{3},{4},{5})", SqlText(pTLNbyRef(cntP).ParentNode.ParentNode.Tag), SqlText(pTLNbyRef(cntP).ParentNode.Tag), SqlText(pTLNbyRef(cntP).Tag), IIf(pTLNbyRef(cntP).Item("Eingabe") = True, 1, 0), IIf(pTLNbyRef(cntP).Item("Plicht") = True, 1, 0), IIf(pTLNbyRef(cntP).Item("Mobile") = True, 1, 0))
            ElseIf Strings.Left(pTLNbyRef(cntP).Tag, 2) = "uc" Then
                ' For a uc tag under a non-xtp parent, the parent's tag goes into
                ' ID_T_ERFASSUNGSART and MODULE and TREEVIEW come from one and two levels higher.
                ' This matches the xtpHabdaten branch of EingPlicht, which filters by
                ' ID_T_ERFASSUNGSART using the child tag.
                ltext1 = String.Format("INSERT INTO EINST_FELD_EING_PLICHT (TREEVIEW,MODULE,FELD,EINGABE,PLICHT,MOBILE,ID_T_ERFASSUNGSART) VALUES ('{0}','{1}','{2}',{3},{4},{5},{6})", SqlText(pTLNbyRef(cntP).ParentNode.ParentNode.ParentNode.Tag), SqlText(pTLNbyRef(cntP).ParentNode.ParentNode.Tag), SqlText(pTLNbyRef(cntP).Tag), IIf(pTLNbyRef(cntP).Item("Eingabe") = True, 1, 0), IIf(pTLNbyRef(cntP).Item("Plicht") = True, 1, 0), IIf(pTLNbyRef(cntP).Item("Mobile") = True, 1, 0), pTLNbyRef(cntP).ParentNode.Tag)
            ElseIf pTLNbyRef(cntP).Tag <> "" Then
                ' Any other tagged node stores only TREEVIEW equal to its own tag plus the flags;
                ' a node with an empty tag produces no statement but is still walked.
                ltext1 = String.Format("INSERT INTO EINST_FELD_EING_PLICHT (TREEVIEW,EINGABE,PLICHT,MOBILE) VALUES ('{0}',{1},{2},{3})", SqlText(pTLNbyRef(cntP).Tag), IIf(pTLNbyRef(cntP).Item("Eingabe") = True, 1, 0), IIf(pTLNbyRef(cntP).Item("Plicht") = True, 1, 0), IIf(pTLNbyRef(cntP).Item("Mobile") = True, 1, 0))
            End If
_1_Save_Node:
            If ltext1 <> "" Then DorlaVex.C_Data.ExecuteSQL(ltext1)
            If pTLNbyRef(cntP).Nodes.Count Then
                Dim ptln As DevExpress.XtraTreeList.Nodes.TreeListNodes = pTLNbyRef(cntP).Nodes
                Save_EingPlicht(ptln)
            End If
        Next

    End Sub


    ''' <summary>
    ''' Replaces the whole table: it deletes every row, then reinserts rows from the current tree
    ''' inside one transaction. On an exception the message is shown and Rollback also undoes the
    ''' delete.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(ByVal sender As Object, ByVal e As EventArgs) Handles bbiSpeichern.ItemClick
        ValvaLia.WaitCursor.Show(Me)
        DorlaVex.C_Data.BeginTransaction()
        Dim lSQL As String = "DELETE FROM EINST_FELD_EING_PLICHT"
        Try
            DorlaVex.C_Data.ExecuteSQL(lSQL)
            Dim plnn1 As DevExpress.XtraTreeList.Nodes.TreeListNodes = tlEingabe.Nodes
            Save_EingPlicht(plnn1)
            ' Commit is reached only after the delete and every insert have succeeded.
            DorlaVex.C_Data.Commit()

        Catch ex As Exception
            LanviVo.C_MssgBox.Meldung("FE-GL-45{}" & "{" & ex.Message & "}", LanviVo.ucMssgBoxTyp.Fehler, "", "")
            DorlaVex.C_Data.Rollback()

        End Try
        ValvaLia.WaitCursor.Close()
        ' The form closes after both success and failure, so unsaved changes in the tree are
        ' discarded after an error.
        [Close]()

    End Sub

    Private Sub bbiClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bbiClose.ItemClick
        [Close]()
    End Sub

    ''' <summary>
    ''' Only expands the tree view; no flags or rows are changed.
    ''' </summary>
    Private Sub bbiAlleGruppeErweitern_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAlleGruppeErweitern.ItemClick
        Me.tlEingabe.ExpandAll()
    End Sub

    ''' <summary>
    ''' Only collapses the tree view; no flags or rows are changed.
    ''' </summary>
    Private Sub bbiAlleGruppeReduzieren_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAlleGruppeReduzieren.ItemClick
        Me.tlEingabe.CollapseAll()
    End Sub

End Class
