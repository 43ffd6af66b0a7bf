' Fills the input tree list tlEingabe with groups of input-field nodes for time tracking,
' invoices, offers, the OBRINO sections, provision headers, voucher booking and delivery notes.
' Except for the time-tracking method, which receives its parent node, each method first finds an
' existing parent node by its Tag through FindNode and skips its work when that node is not there,
' so the parent nodes must already be in the tree. Under the parent it appends group nodes with
' HasChildren True and an "xtp..." tag, and under each group it appends leaf nodes with
' HasChildren False. The leaf caption and tag come from item (0) and item (1) of the field lists
' returned by the Eingabe_Feld style calls, and for voucher and delivery-note lists item (2) picks
' the group. Fixed captions are looked up in ColString by string key.
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraTreeList
Imports LanviVo
Imports DorlaVex
Imports CalbeTra

Partial Public Class F_A_Eingabe_PlichtN
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Adds a fixed time-tracking group under pZeitNode. Its leaves are not read from any field
    ''' list, so adding a field means adding another AppendNode block here. Leaves appear in the
    ''' order they are appended. pZeitNode is ByRef but is never reassigned.
    ''' </summary>
    Private Sub AddZeiterfassungNodes(ByRef pZeitNode As TreeListNode)
        '' Zeiterfassung anzeigen
        Dim node As TreeListNode = tlEingabe.AppendNode(New Object() {ColString.Item("1651")}, pZeitNode)
        ' Marks the group as expandable even before any child exists, matching the other group
        ' nodes in this class.
        node.HasChildren = True
        node.Tag = "xtpZEITERFASSUNG"
        ' Moves the new group to index 0 among pZeitNode's children, so it is shown above any
        ' siblings that were appended earlier.
        tlEingabe.SetNodeIndex(node, 0)

        Dim nodeKinder As TreeListNode

        ''Nicht verrechnen ja / Nein
        nodeKinder = tlEingabe.AppendNode(New Object() {ColString.Item("4801")}, node)
        ' Each leaf is a single input field, so it has no children; its Tag string is the
        ' identifier that tells the field apart from the others.
        nodeKinder.HasChildren = False
        nodeKinder.Tag = "uccNichtVerrechnen"

        '' Lohnart
        nodeKinder = tlEingabe.AppendNode(New Object() {ColString.Item("1529")}, node)
        nodeKinder.HasChildren = False
        nodeKinder.Tag = "uchLohnarten"

        '' Stunden / Faktor
        nodeKinder = tlEingabe.AppendNode(New Object() {ColString.Item("1551")}, node)
        nodeKinder.HasChildren = False
        nodeKinder.Tag = "uchStundenFaktor"

        '' Kostenträger
        nodeKinder = tlEingabe.AppendNode(New Object() {ColString.Item("1528")}, node)
        nodeKinder.HasChildren = False
        nodeKinder.Tag = "uchKostenTraeger"

        '' Tätigkeit
        nodeKinder = tlEingabe.AppendNode(New Object() {ColString.Item("1530")}, node)
        nodeKinder.HasChildren = False
        nodeKinder.Tag = "uchTaetigKeit"

        '' Kostenart
        nodeKinder = tlEingabe.AppendNode(New Object() {ColString.Item("1527")}, node)
        nodeKinder.HasChildren = False
        nodeKinder.Tag = "uchKostenArt"

        '' Projekt
        nodeKinder = tlEingabe.AppendNode(New Object() {ColString.Item("1550")}, node)
        nodeKinder.HasChildren = False
        nodeKinder.Tag = "uchProjekt"

        '' Ertrag
        nodeKinder = tlEingabe.AppendNode(New Object() {ColString.Item("1547")}, node)
        nodeKinder.HasChildren = False
        nodeKinder.Tag = "uchErloesGruppe"

        '' Betrieb
        nodeKinder = tlEingabe.AppendNode(New Object() {ColString.Item("1546")}, node)
        nodeKinder.HasChildren = False
        nodeKinder.Tag = "uchBetriebsNr"

        ''Kostenfaktor
        nodeKinder = tlEingabe.AppendNode(New Object() {ColString.Item("1548")}, node)
        nodeKinder.HasChildren = False
        nodeKinder.Tag = "uchKostenFaktor"

        '' Bemerkung
        nodeKinder = tlEingabe.AppendNode(New Object() {ColString.Item("1646")}, node)
        nodeKinder.HasChildren = False
        nodeKinder.Tag = "ucrBemerkung"


        '' Geo Position Latitude
        nodeKinder = tlEingabe.AppendNode(New Object() {ColString.Item("564")}, node)
        nodeKinder.HasChildren = False
        nodeKinder.Tag = "uctGeoPositionLat"

        '' Geo Position Longitude
        nodeKinder = tlEingabe.AppendNode(New Object() {ColString.Item("565")}, node)
        nodeKinder.HasChildren = False
        nodeKinder.Tag = "uctGeoPositionLong"

    End Sub

    ''' <summary>
    ''' Builds, for every address type that is marked as an invoice type, a header group, a wares
    ''' group and optionally a cancellation-voucher group below that type's existing
    ''' "RECHFA_&lt;TYP&gt;" node.
    ''' </summary>
    Private Sub AddRechnungNodes()
        '' Rechnung Kopfdaten anzeigen
        '' dafür den Rechnungsempfänger bestimmen

        Dim cC_RechEingabe_Main As ArrayList
        ' The header field list is fetched once and reused for every address type, so all types
        ' get the same header leaves. Each item is indexed, with (0) the caption and (1) the tag.
        cC_RechEingabe_Main = C_Rech.Eingabe_Feld(False)

        ' With no header fields the method builds nothing at all, not even the wares groups, for
        ' any type.
        If cC_RechEingabe_Main.Count = 0 Then
            Exit Sub
        End If

        ' Starts as an empty list, so the cancellation group below is skipped unless the option
        ' BELEG_FUR_STORNO equals exactly 1.
        Dim cC_RechEingabe_Main_Storno As New ArrayList
        If C_Optionen.GetNumber("BELEG_FUR_STORNO") = 1 Then
            cC_RechEingabe_Main_Storno = C_Rech.Eingabe_Feld(True)
        End If

        '' ---------------------------------------------------

        '' Liefert alle Adressen vom Type Rechnung in der gewünschten Sortierfolge
        Dim dt As DataTable = C_Data.Table("SELECT ISNULL(ISNULL(BEZEICHNUNG_RECH,LANG),KURZ) AS LANG,TYP , ISNULL(IST_AUSGANGSRECHNUNG,0) AS IST_AUSGANGSRECHNUNG FROM T_KAT_ADRESS WHERE ISNULL(UNZULASSIG,0)=0 And ISNULL(IST_RECHNUNG,0)=1 ORDER BY LDNR")
        For i As Integer = 0 To dt.Rows.Count - 1
            Dim sTyp As String = dt.Rows(i).Item("TYP").ToString()
            ' The wares fields depend on the type. For TYP "K" the key becomes "RECH_KOPF_K". The
            ' list is fetched before the parent node is checked, so it is also fetched for types
            ' that are later skipped.
            Dim cC_VERM_RechWaren As ArrayList = c_verm.Eingabe_Feld_Waren("RECH_KOPF_" & sTyp)

            Dim node As TreeListNode = Nothing

            ' The code relies on FindNode setting node. If node is still Nothing afterwards, this
            ' type has no parent in the tree and is skipped.
            FindNode(tlEingabe.Nodes, node, "RECHFA_" & sTyp)
            If node Is Nothing Then
                Continue For
            End If
            '' --------------------------------------------------
            Dim nodeRoot As TreeListNode = tlEingabe.AppendNode(New Object() {ColString.Item("3231")}, node)
            nodeRoot.HasChildren = True
            nodeRoot.Tag = "xtpKopfdaten"
            For ii As Integer = 0 To cC_RechEingabe_Main.Count - 1
                Dim nodeKinder As TreeListNode = tlEingabe.AppendNode(New Object() {cC_RechEingabe_Main.Item(ii)(0)}, nodeRoot)
                nodeKinder.HasChildren = False
                nodeKinder.Tag = cC_RechEingabe_Main.Item(ii)(1)
            Next

            '' --------------------------------------------------
            '' Beim Aufbau des Treenodes für die Rechnungsdaten werden die Stammdatenverwaltung in 2 Nodes zusammengefasst 
            '' --> Eine Für die Kopfdaten und eine für die Waren

            nodeRoot = tlEingabe.AppendNode(New Object() {ColString.Item("1183")}, node)
            nodeRoot.HasChildren = True
            nodeRoot.Tag = "xtpWaren"
            For iii As Integer = 0 To cC_VERM_RechWaren.Count - 1
                Dim nodeKinder As TreeListNode = tlEingabe.AppendNode(New Object() {cC_VERM_RechWaren.Item(iii)(0)}, nodeRoot)
                nodeKinder.HasChildren = False
                nodeKinder.Tag = cC_VERM_RechWaren.Item(iii)(1)
            Next

            '' ----------------------------------------------------
            '' Stornobeleg
            If cC_RechEingabe_Main_Storno.Count > 0 Then
                nodeRoot = tlEingabe.AppendNode(New Object() {ColString.Item("4223")}, node)
                nodeRoot.HasChildren = True
                nodeRoot.Tag = "xtpKopfStornoBeleg"
                For ii As Integer = 0 To cC_RechEingabe_Main_Storno.Count - 1
                    Dim nodeKinder As TreeListNode = tlEingabe.AppendNode(New Object() {cC_RechEingabe_Main_Storno.Item(ii)(0)}, nodeRoot)
                    nodeKinder.HasChildren = False
                    nodeKinder.Tag = cC_RechEingabe_Main_Storno.Item(ii)(1)
                Next
            End If
        Next

        ' Drops the reference to the type table once every type has been handled.
        dt = Nothing
    End Sub

    ''' <summary>
    ''' Builds identical header, order-acceptance and completion groups under each of the five
    ''' OBRINO section nodes, plus a plan group and a completion group whose fields depend on the
    ''' section.
    ''' </summary>
    Private Sub AddOBRINONodes()

        '' Mögliche OBRINO Sections anlegen ----------------------------------
        '' Section Holzeinschlag
        Dim lstSections As New List(Of MyList) From {
            New MyList(ColString("3010"), 1, "OBRINO_HOLZEINSCHLAG"), ''Holzeinschlag
            New MyList(ColString("3011"), 2, "OBRINO_PFLEGE"),        ''Pfege/Aufzucht
            New MyList(ColString("3012"), 3, "OBRINO_PFLANZUNG"),     ''Pflanzung
            New MyList(ColString("3013"), 4, "OBRINO_KAEFER"),        ''Käfer
            New MyList(ColString("3014"), 5, "OBRINO_SONSTIGES")      ''Sonstiges
            }
        '' OBRINO Daten holen
        Dim cC_Eingabe_OBRINO_Kopf As ArrayList = C_OBRINO.Eingabe_Feld("KOPF")
        ' All field lists are fetched once before the loop. Only the section-specific ones differ
        ' between iterations.
        Dim cC_Eingabe_OBRINO_Holzeinschlag As ArrayList = C_OBRINO.Eingabe_Feld("HOLZEINSCHLAG")
        Dim cC_Eingabe_OBRINO_Pflege As ArrayList = C_OBRINO.Eingabe_Feld("PFLEGE")
        Dim cC_Eingabe_OBRINO_Pflanzung As ArrayList = C_OBRINO.Eingabe_Feld("PFLANZUNG")
        Dim cC_Eingabe_OBRINO_Kaefer As ArrayList = C_OBRINO.Eingabe_Feld("KAEFER")
        Dim cC_Eingabe_OBRINO_Sonstiges As ArrayList = C_OBRINO.Eingabe_Feld("SONSTIGES")
        Dim cC_Eingabe_OBRINO_AA_Kopf As ArrayList = C_OBRINO.Eingabe_Feld("AA_KOPF")
        Dim cC_Eingabe_OBRINO_AA_Umsetzung As ArrayList = C_OBRINO.Eingabe_Feld("AA_UMSETZUNG")

        '' Für jede mögliche Section das Feld andocken -----------------------------------------
        For i As Integer = 0 To lstSections.Count - 1
            '' OBRINO Root Node anlegen
            Dim nodeSection As TreeListNode = Nothing
            ' lstSections(i).Tag is the tag of the section node in the tree. Sections whose node
            ' is missing are skipped. The caption and number held by MyList are not used here.
            FindNode(tlEingabe.Nodes, nodeSection, lstSections(i).Tag)
            If nodeSection Is Nothing Then
                Continue For
            End If
            ' The caption is two ColString texts joined by "/".
            Dim nodeRoot As TreeListNode = tlEingabe.AppendNode(New Object() {ColString.Item("3005") & "/" & ColString.Item("3736")}, nodeSection)
            nodeRoot.HasChildren = True
            nodeRoot.Tag = "xtpKOPF"

            For j As Integer = 0 To cC_Eingabe_OBRINO_Kopf.Count - 1
                Dim nodeKind As TreeListNode = tlEingabe.AppendNode(New Object() {cC_Eingabe_OBRINO_Kopf.Item(j)(0)}, nodeRoot)
                nodeKind.HasChildren = False
                nodeKind.Tag = cC_Eingabe_OBRINO_Kopf.Item(j)(1)
            Next

            '' Plan
            nodeRoot = tlEingabe.AppendNode(New Object() {ColString.Item("3005") & "/" & ColString.Item("3735")}, nodeSection)
            nodeRoot.HasChildren = True
            nodeRoot.Tag = "xtpPLAN"

            ' Picks the plan fields for the current section. Each of the five tags in lstSections
            ' matches exactly one case, so every found section gets a plan list.
            Select Case lstSections(i).Tag
                Case "OBRINO_HOLZEINSCHLAG"
                    For j As Integer = 0 To cC_Eingabe_OBRINO_Holzeinschlag.Count - 1
                        Dim nodeKind As TreeListNode = tlEingabe.AppendNode(New Object() {cC_Eingabe_OBRINO_Holzeinschlag.Item(j)(0)}, nodeRoot)
                        nodeKind.HasChildren = False
                        nodeKind.Tag = cC_Eingabe_OBRINO_Holzeinschlag.Item(j)(1)
                    Next
                Case "OBRINO_PFLEGE"
                    For j As Integer = 0 To cC_Eingabe_OBRINO_Pflege.Count - 1
                        Dim nodeKind As TreeListNode = tlEingabe.AppendNode(New Object() {cC_Eingabe_OBRINO_Pflege.Item(j)(0)}, nodeRoot)
                        nodeKind.HasChildren = False
                        nodeKind.Tag = cC_Eingabe_OBRINO_Pflege.Item(j)(1)
                    Next
                Case "OBRINO_PFLANZUNG"
                    For j As Integer = 0 To cC_Eingabe_OBRINO_Pflanzung.Count - 1
                        Dim nodeKind As TreeListNode = tlEingabe.AppendNode(New Object() {cC_Eingabe_OBRINO_Pflanzung.Item(j)(0)}, nodeRoot)
                        nodeKind.HasChildren = False
                        nodeKind.Tag = cC_Eingabe_OBRINO_Pflanzung.Item(j)(1)
                    Next
                Case "OBRINO_KAEFER"
                    For j As Integer = 0 To cC_Eingabe_OBRINO_Kaefer.Count - 1
                        Dim nodeKind As TreeListNode = tlEingabe.AppendNode(New Object() {cC_Eingabe_OBRINO_Kaefer.Item(j)(0)}, nodeRoot)
                        nodeKind.HasChildren = False
                        nodeKind.Tag = cC_Eingabe_OBRINO_Kaefer.Item(j)(1)
                    Next
                Case "OBRINO_SONSTIGES"
                    For j As Integer = 0 To cC_Eingabe_OBRINO_Sonstiges.Count - 1
                        Dim nodeKind As TreeListNode = tlEingabe.AppendNode(New Object() {cC_Eingabe_OBRINO_Sonstiges.Item(j)(0)}, nodeRoot)
                        nodeKind.HasChildren = False
                        nodeKind.Tag = cC_Eingabe_OBRINO_Sonstiges.Item(j)(1)
                    Next
            End Select

            '' Auftragsannahme
            nodeRoot = tlEingabe.AppendNode(New Object() {ColString.Item("3738") & "/" & ColString.Item("3756")}, nodeSection)
            nodeRoot.HasChildren = True
            nodeRoot.Tag = "xtpAA_KOPF"

            For j As Integer = 0 To cC_Eingabe_OBRINO_AA_Kopf.Count - 1
                Dim nodeKind As TreeListNode = tlEingabe.AppendNode(New Object() {cC_Eingabe_OBRINO_AA_Kopf.Item(j)(0)}, nodeRoot)
                nodeKind.HasChildren = False
                nodeKind.Tag = cC_Eingabe_OBRINO_AA_Kopf.Item(j)(1)
            Next

            nodeRoot = tlEingabe.AppendNode(New Object() {ColString.Item("3738") & "/" & ColString.Item("3757")}, nodeSection)
            nodeRoot.HasChildren = True
            nodeRoot.Tag = "xtpAA_UMSETZUNG"

            For j As Integer = 0 To cC_Eingabe_OBRINO_AA_Umsetzung.Count - 1
                Dim nodeKind As TreeListNode = tlEingabe.AppendNode(New Object() {cC_Eingabe_OBRINO_AA_Umsetzung.Item(j)(0)}, nodeRoot)
                nodeKind.HasChildren = False
                nodeKind.Tag = cC_Eingabe_OBRINO_AA_Umsetzung.Item(j)(1)
            Next

            '' Vollzug Node anlegen
            nodeRoot = tlEingabe.AppendNode(New Object() {ColString.Item("3739")}, nodeSection)
            nodeRoot.HasChildren = True
            nodeRoot.Tag = "xtpVOLLZUG"

            ' The completion fields reuse the section's list variable, which is reloaded with the
            ' "_VV" key. For example, in the OBRINO_HOLZEINSCHLAG iteration the plan list is
            ' consumed first and then replaced by the HOLZEINSCHLAG_VV list. This works because
            ' each tag occurs only once in lstSections, so the original plan list is never needed
            ' again.
            Select Case lstSections(i).Tag
                Case "OBRINO_HOLZEINSCHLAG"
                    cC_Eingabe_OBRINO_Holzeinschlag = C_OBRINO.Eingabe_Feld("HOLZEINSCHLAG_VV")
                    For j As Integer = 0 To cC_Eingabe_OBRINO_Holzeinschlag.Count - 1
                        Dim nodeKind As TreeListNode = tlEingabe.AppendNode(New Object() {cC_Eingabe_OBRINO_Holzeinschlag.Item(j)(0)}, nodeRoot)
                        nodeKind.HasChildren = False
                        nodeKind.Tag = cC_Eingabe_OBRINO_Holzeinschlag.Item(j)(1)
                    Next
                Case "OBRINO_PFLEGE"
                    cC_Eingabe_OBRINO_Pflege = C_OBRINO.Eingabe_Feld("PFLEGE_VV")
                    For j As Integer = 0 To cC_Eingabe_OBRINO_Pflege.Count - 1
                        Dim nodeKind As TreeListNode = tlEingabe.AppendNode(New Object() {cC_Eingabe_OBRINO_Pflege.Item(j)(0)}, nodeRoot)
                        nodeKind.HasChildren = False
                        nodeKind.Tag = cC_Eingabe_OBRINO_Pflege.Item(j)(1)
                    Next
                Case "OBRINO_PFLANZUNG"
                    cC_Eingabe_OBRINO_Pflanzung = C_OBRINO.Eingabe_Feld("PFLANZUNG_VV")
                    For j As Integer = 0 To cC_Eingabe_OBRINO_Pflanzung.Count - 1
                        Dim nodeKind As TreeListNode = tlEingabe.AppendNode(New Object() {cC_Eingabe_OBRINO_Pflanzung.Item(j)(0)}, nodeRoot)
                        nodeKind.HasChildren = False
                        nodeKind.Tag = cC_Eingabe_OBRINO_Pflanzung.Item(j)(1)
                    Next
                Case "OBRINO_KAEFER"
                    cC_Eingabe_OBRINO_Kaefer = C_OBRINO.Eingabe_Feld("KAEFER_VV")
                    For j As Integer = 0 To cC_Eingabe_OBRINO_Kaefer.Count - 1
                        Dim nodeKind As TreeListNode = tlEingabe.AppendNode(New Object() {cC_Eingabe_OBRINO_Kaefer.Item(j)(0)}, nodeRoot)
                        nodeKind.HasChildren = False
                        nodeKind.Tag = cC_Eingabe_OBRINO_Kaefer.Item(j)(1)
                    Next
                Case "OBRINO_SONSTIGES"
                    cC_Eingabe_OBRINO_Sonstiges = C_OBRINO.Eingabe_Feld("SONSTIGES_VV")
                    For j As Integer = 0 To cC_Eingabe_OBRINO_Sonstiges.Count - 1
                        Dim nodeKind As TreeListNode = tlEingabe.AppendNode(New Object() {cC_Eingabe_OBRINO_Sonstiges.Item(j)(0)}, nodeRoot)
                        nodeKind.HasChildren = False
                        nodeKind.Tag = cC_Eingabe_OBRINO_Sonstiges.Item(j)(1)
                    Next
            End Select

        Next

    End Sub

    ''' <summary>
    ''' Builds, for every address type that is flagged both as invoice and as outgoing invoice, a
    ''' header group and a wares group under that type's existing "ANGEBOTFA_&lt;TYP&gt;" node.
    ''' There is no cancellation group.
    ''' </summary>
    Private Sub AddAngebotNodes()
        '' Angebot Kopfdaten anzeigen
        '' dafür den Angebotsempfänger bestimmen

        Dim c_ANGEBOT_Eingabe_Main As ArrayList
        ' As with invoices, the same header list serves every type, and an empty list stops the
        ' whole method before the query runs.
        c_ANGEBOT_Eingabe_Main = C_Angebot.Eingabe_Feld()

        If c_ANGEBOT_Eingabe_Main.Count = 0 Then
            Exit Sub
        End If

        '' ---------------------------------------------------

        '' Liefert alle Adressen vom Type Rechnung in der gewünschten Sortierfolge
        Dim dt As DataTable = C_Data.Table("SELECT ISNULL(ISNULL(BEZEICHNUNG_RECH,LANG),KURZ) AS LANG,TYP , ISNULL(IST_AUSGANGSRECHNUNG,0) AS IST_AUSGANGSRECHNUNG FROM T_KAT_ADRESS WHERE ISNULL(UNZULASSIG,0)=0 And ISNULL(IST_RECHNUNG,0)=1 And ISNULL(IST_AUSGANGSRECHNUNG,0) = 1 ORDER BY LDNR")
        For i As Integer = 0 To dt.Rows.Count - 1
            Dim sTyp As String = dt.Rows(i).Item("TYP").ToString()
            ' The wares key is built per type. For TYP "K" it becomes "ANGEBOT_KOPF_K".
            Dim c_ANGEBOT_Eingabe_Waren As ArrayList = c_verm.Eingabe_Feld_Waren("ANGEBOT_KOPF_" & sTyp)

            Dim node As TreeListNode = Nothing

            FindNode(tlEingabe.Nodes, node, "ANGEBOTFA_" & sTyp)
            If node Is Nothing Then
                Continue For
            End If
            '' --------------------------------------------------
            Dim nodeRoot As TreeListNode = tlEingabe.AppendNode(New Object() {ColString.Item("3231")}, node)
            nodeRoot.HasChildren = True
            nodeRoot.Tag = "xtpKopfdaten"
            For ii As Integer = 0 To c_ANGEBOT_Eingabe_Main.Count - 1
                Dim nodeKinder As TreeListNode = tlEingabe.AppendNode(New Object() {c_ANGEBOT_Eingabe_Main.Item(ii)(0)}, nodeRoot)
                nodeKinder.HasChildren = False
                nodeKinder.Tag = c_ANGEBOT_Eingabe_Main.Item(ii)(1)
            Next

            '' --------------------------------------------------
            '' Beim Aufbau des Treenodes für die Angebotsdaten werden die Stammdatenverwaltung in 2 Nodes zusammengefasst 
            '' --> Eine Für die Kopfdaten und eine für die Waren

            nodeRoot = tlEingabe.AppendNode(New Object() {ColString.Item("1183")}, node)
            nodeRoot.HasChildren = True
            nodeRoot.Tag = "xtpWaren"
            For iii As Integer = 0 To c_ANGEBOT_Eingabe_Waren.Count - 1
                Dim nodeKinder As TreeListNode = tlEingabe.AppendNode(New Object() {c_ANGEBOT_Eingabe_Waren.Item(iii)(0)}, nodeRoot)
                nodeKinder.HasChildren = False
                nodeKinder.Tag = c_ANGEBOT_Eingabe_Waren.Item(iii)(1)
            Next
        Next

        dt = Nothing
    End Sub

    ''' <summary>
    ''' Adds one header group with the provision fields under the single "BM" node. There is no
    ''' per-type loop.
    ''' </summary>
    Private Sub AddBereitstellungNodes()
        '' Bereitstellungskopf anzeigen
        '' --------------------------------------------------

        Dim c_BM_Eingabe_Main As ArrayList
        c_BM_Eingabe_Main = c_BM.Eingabe_Feld()

        ' The field list is checked before the parent lookup, so both an empty list and a missing
        ' "BM" node leave the tree unchanged.
        If c_BM_Eingabe_Main.Count = 0 Then
            Exit Sub
        End If

        '' ---------------------------------------------------
        Dim node As TreeListNode = Nothing

        FindNode(tlEingabe.Nodes, node, "BM")
        If node Is Nothing Then
            Exit Sub
        End If

        Dim nodeRoot As TreeListNode = tlEingabe.AppendNode(New Object() {ColString.Item("1863")}, node)
        nodeRoot.HasChildren = True
        nodeRoot.Tag = "xtpKopfdaten"
        For ii As Integer = 0 To c_BM_Eingabe_Main.Count - 1
            Dim nodeKinder As TreeListNode = tlEingabe.AppendNode(New Object() {c_BM_Eingabe_Main.Item(ii)(0)}, nodeRoot)
            nodeKinder.HasChildren = False
            nodeKinder.Tag = c_BM_Eingabe_Main.Item(ii)(1)
        Next

    End Sub

    ''' <summary>
    ''' Splits the voucher fields into a voucher-header group and a cost-accounting group under the
    ''' "BELEGE" node.
    ''' </summary>
    Private Sub AddBelegbuchungNodes()
        '' Belegkopf und KLR anzeigen
        '' --------------------------------------------------

        Dim c_Belege_Eingabe_Main As ArrayList
        c_Belege_Eingabe_Main = c_belege.Eingabe_Feld()

        If c_Belege_Eingabe_Main.Count = 0 Then
            Exit Sub
        End If

        '' ---------------------------------------------------
        Dim node As TreeListNode = Nothing

        FindNode(tlEingabe.Nodes, node, "BELEGE")
        If node Is Nothing Then
            Exit Sub
        End If

        ' Both groups are created before the fields are sorted into them. If the list has only
        ' KOPF entries, the KLR group stays empty.
        Dim nodeRoot As TreeListNode = tlEingabe.AppendNode(New Object() {ColString.Item("1683")}, node)
        nodeRoot.HasChildren = True
        nodeRoot.Tag = "xtpBeleg"
        Dim nodeRoot_KLR As TreeListNode = tlEingabe.AppendNode(New Object() {ColString.Item("1684")}, node)
        nodeRoot_KLR.HasChildren = True
        nodeRoot_KLR.Tag = "xtpKLR"

        For ii As Integer = 0 To c_Belege_Eingabe_Main.Count - 1
            ' Item (2) decides the group: "KOPF" goes to the header group and "KLR" to the KLR
            ' group. Entries with any other value get no node.
            If c_Belege_Eingabe_Main.Item(ii)(2) = "KOPF" Then
                Dim nodeKinder As TreeListNode = tlEingabe.AppendNode(New Object() {c_Belege_Eingabe_Main.Item(ii)(0)}, nodeRoot)
                nodeKinder.HasChildren = False
                nodeKinder.Tag = c_Belege_Eingabe_Main.Item(ii)(1)
            ElseIf c_Belege_Eingabe_Main.Item(ii)(2) = "KLR" Then
                Dim nodeKinder As TreeListNode = tlEingabe.AppendNode(New Object() {c_Belege_Eingabe_Main.Item(ii)(0)}, nodeRoot_KLR)
                nodeKinder.HasChildren = False
                nodeKinder.Tag = c_Belege_Eingabe_Main.Item(ii)(1)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Splits the delivery-note fields into a header group and a detail group under the
    ''' "LIEFERSCHEIN" node.
    ''' </summary>
    Private Sub AddLogistikLieferscheinNodes()
        '' Lieferscheinkopf und Details anzeigen
        '' --------------------------------------------------

        Dim node As TreeListNode = Nothing
        ' Unlike the other methods, this one checks the parent node before fetching the field
        ' list. Either a missing node or an empty list leaves the tree unchanged.
        FindNode(tlEingabe.Nodes, node, "LIEFERSCHEIN")
        If node Is Nothing Then
            Exit Sub
        End If

        Dim c_BririvoLieferschein_Eingabe_Main As ArrayList
        c_BririvoLieferschein_Eingabe_Main = C_BririvoLieferschein.Eingabe_Feld()

        If c_BririvoLieferschein_Eingabe_Main.Count = 0 Then
            Exit Sub
        End If

        '' ---------------------------------------------------

        Dim nodeRoot As TreeListNode = tlEingabe.AppendNode(New Object() {ColString.Item("2286")}, node)
        nodeRoot.HasChildren = True
        nodeRoot.Tag = "xtpLieferschein"
        Dim nodeRoot_Detail As TreeListNode = tlEingabe.AppendNode(New Object() {ColString.Item("2284")}, node)
        nodeRoot_Detail.HasChildren = True
        nodeRoot_Detail.Tag = "xtpLieferscheinDetail"

        For ii As Integer = 0 To c_BririvoLieferschein_Eingabe_Main.Count - 1
            ' Item (2) is compared with "KOPF" and "DETAIL". Items with any other value are
            ' skipped and not shown in either group.
            If c_BririvoLieferschein_Eingabe_Main.Item(ii)(2) = "KOPF" Then
                Dim nodeKinder As TreeListNode = tlEingabe.AppendNode(New Object() {c_BririvoLieferschein_Eingabe_Main.Item(ii)(0)}, nodeRoot)
                nodeKinder.HasChildren = False
                nodeKinder.Tag = c_BririvoLieferschein_Eingabe_Main.Item(ii)(1)
            ElseIf c_BririvoLieferschein_Eingabe_Main.Item(ii)(2) = "DETAIL" Then
                Dim nodeKinder As TreeListNode = tlEingabe.AppendNode(New Object() {c_BririvoLieferschein_Eingabe_Main.Item(ii)(0)}, nodeRoot_Detail)
                nodeKinder.HasChildren = False
                nodeKinder.Tag = c_BririvoLieferschein_Eingabe_Main.Item(ii)(1)
            End If
        Next
    End Sub

End Class
