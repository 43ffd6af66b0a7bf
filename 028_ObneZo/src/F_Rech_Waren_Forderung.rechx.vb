' Lets the user pick unbilled activity records of subsidy orders and hands them back to the caller
' of Run as a list. Run sets captions and the per-user transfer mode, then blocks in ShowDialog.
' Showing the form and the refresh button fill a three-level tree through RefreshTree. The check
' handler keeps group and record check marks consistent, and the selection button fills alRun
' before closing. alRun starts empty in Run and is replaced only by the two ribbon buttons.
Imports System.ComponentModel
Imports DevExpress.XtraBars
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports LanviVo
Imports DorlaVex

Partial Public Class F_Rech_Waren_Forderung

    ''' <summary>
    ''' Shows the unbilled activity records of the subsidy orders and returns one entry per
    ''' measure with checked records: {comma-separated record IDs, ID_WARENKATALOG (0: none)},
    ''' the form C_Rech.ForderToWaren reads. Closing without a selection returns an empty list.
    ''' </summary>
    Public Function Run(ByVal pIdRechKopf As Integer) As ArrayList
        IdRechKopf = pIdRechKopf
        MidetorLocCore.C_Loc.LoadFormStrings(Me, True)
        Me.tlAK.Columns("QUELLE").Caption = ColString.Item("1761")
        Me.tlAK.Columns("DATUM").Caption = ColString.Item("315")
        Me.tlAK.Columns("DETAIL").Caption = ColString.Item("610")
        Me.tlAK.Columns("MENGE").Caption = ColString.Item("786")
        Me.tlAK.Columns("EINHEIT").Caption = ColString.Item("344")
        Me.tlAK.Columns("EINH_PREIS").Caption = ColString.Item("724")
        Me.tlAK.Columns("PREIS").Caption = ColString.Item("725")
        ' The toggle starts from the user's stored FOERDER_UBERNAHME flag, the same column
        ' btsi_ItemClick writes back.
        Me.btsi.Checked = C_Data.Table("SELECT FOERDER_UBERNAHME FROM USERS WHERE ID = " & C_SharedData.ID_User).Rows(0)(0)
        Me.btsi.Caption = IIf(btsi.Checked, ColString.Item("2902"), ColString.Item("2901"))
        ' Starting empty means a dialog closed by the window's own close box returns no selection.
        Me.alRun = New ArrayList
        Me.ShowDialog()
        Return Me.alRun
    End Function

    ''' <summary>Tree: subsidy order, then measure, then one node per unbilled activity record.</summary>
    Private Sub RefreshTree()
        ' Records already linked in RECH_WAREN_FORDER_TATIGKEITSNACHWEIS are left out, so a record
        ' disappears from this list once it is linked. The ACL clause is appended as returned.
        Dim strSQL As String = "SELECT FOERDER_KOPF.NUMMER AS KOPF,T_FOERDER_MASSNAHME.LANG AS MASSNAHME,FORDER_TATIGKEITSNACHWEIS.ID,FORDER_TATIGKEITSNACHWEIS.LEISTUNGSDATUM,FORDER_TATIGKEITSNACHWEIS.BEMERKUNG," &
            "FORDER_TATIGKEITSNACHWEIS.MENGE,T_ME.LANG AS ME,ADR_FOERDER.DIENSTLEISTER_SATZ FROM FORDER_TATIGKEITSNACHWEIS" &
            " INNER JOIN FOERDER_KOPF ON FOERDER_KOPF.ID = FORDER_TATIGKEITSNACHWEIS.ID_FORDER_KOPF INNER JOIN ADR_FOERDER ON ADR_FOERDER.ID = FOERDER_KOPF.ID_ADR_FOERDER" &
            " LEFT JOIN T_FOERDER_MASSNAHME ON T_FOERDER_MASSNAHME.ID = FORDER_TATIGKEITSNACHWEIS.ID_T_FORDER_MASSNAHME LEFT JOIN T_ME ON T_ME.ID = ADR_FOERDER.ID_T_ME_DIENSTLEISTER" &
            " WHERE NOT EXISTS (SELECT 1 FROM RECH_WAREN_FORDER_TATIGKEITSNACHWEIS R WHERE R.ID_FORDER_TATIGKEITSNACHWEIS = FORDER_TATIGKEITSNACHWEIS.ID)" &
            MidetorNGgen.C_Selection.ACL("FOERDER_KOPF", C_SharedData.ID_ACL)
        Dim lstPar As New List(Of Microsoft.Data.SqlClient.SqlParameter)
        ' Empty date fields mean no bound; both bounds are inclusive.
        If ucdVon.Value <> "" Then strSQL &= " AND FORDER_TATIGKEITSNACHWEIS.LEISTUNGSDATUM >= @VON" : lstPar.Add(C_Data.ParBindDate("@VON", ucdVon.ValueDate))
        If ucdBis.Value <> "" Then strSQL &= " AND FORDER_TATIGKEITSNACHWEIS.LEISTUNGSDATUM <= @BIS" : lstPar.Add(C_Data.ParBindDate("@BIS", ucdBis.ValueDate))
        If uctFilter.Value <> "" Then
            strSQL &= " AND (FOERDER_KOPF.NUMMER LIKE @F OR T_FOERDER_MASSNAHME.LANG LIKE @F OR FORDER_TATIGKEITSNACHWEIS.BEMERKUNG LIKE @F)"
            ' The text matches anywhere in order number, measure name or remark, so "12" finds
            ' "F-2012".
            lstPar.Add(C_Data.ParBindNVarCh("@F", 152, "%" & uctFilter.Value & "%"))
        End If
        ' This ordering is required because the loop below starts a new group only when KOPF or
        ' MASSNAHME differs from the previous row. Unsorted rows would split one order or measure
        ' into several nodes.
        strSQL &= " ORDER BY FOERDER_KOPF.NUMMER,T_FOERDER_MASSNAHME.LANG,FORDER_TATIGKEITSNACHWEIS.LEISTUNGSDATUM"

        tlAK.KeyFieldName = "ID"
        tlAK.ParentFieldName = "PARENTID"
        ' Node IDs are counted here, not taken from the database. For two records of one measure
        ' the list gets order 1 (parent 0), measure 2 (parent 1), and records 3 and 4 (parent 2).
        Dim myList As New BindingList(Of F_Rech_Waren_Auftrag.Record)
        Dim RSID, RSIDKopf, RSIDMass As Integer
        Dim INode1, INode2 As Integer
        Dim Dat As DataTable = C_Data.Table(strSQL, lstPar.ToArray)
        For ii = 0 To Dat.Rows.Count - 1
            Dim RowD As DataRow = Dat.Rows(ii)
            ' OrElse keeps Rows(ii - 1) from being read for the first row.
            If ii = 0 OrElse Dat.Rows(ii - 1)("KOPF").ToString <> RowD("KOPF").ToString Then
                RSID += 1 : RSIDKopf = RSID
                myList.Add(New F_Rech_Waren_Auftrag.Record(RSIDKopf, 0, RowD("KOPF").ToString))
                INode1 = myList.Count - 1
            End If
            ' RSIDKopf = RSID holds only right after a new order node, so each order gets its own
            ' first measure node even when the name matches the previous row. This also shields
            ' Rows(ii - 1) at ii = 0.
            If RSIDKopf = RSID OrElse Dat.Rows(ii - 1)("MASSNAHME").ToString <> RowD("MASSNAHME").ToString Then
                RSID += 1 : RSIDMass = RSID
                myList.Add(New F_Rech_Waren_Auftrag.Record(RSIDMass, RSIDKopf, RowD("MASSNAHME").ToString))
                INode2 = myList.Count - 1
            End If
            RSID += 1
            Dim Preis As Decimal? = Nothing
            ' A price exists only when both quantity and rate are present, so 2.5 at rate 40 gives
            ' 100.00. A missing rate leaves the record and the subtotals unpriced.
            If Not IsDBNull(RowD("MENGE")) AndAlso Not IsDBNull(RowD("DIENSTLEISTER_SATZ")) Then Preis = CalbeTra.c_format.to_string(RowD("MENGE") * RowD("DIENSTLEISTER_SATZ"), "0.00")
            myList.Add(New F_Rech_Waren_Auftrag.Record(RSID, RSIDMass, RowD("MASSNAHME").ToString, IIf(IsDBNull(RowD("LEISTUNGSDATUM")), Nothing, RowD("LEISTUNGSDATUM")), RowD("BEMERKUNG").ToString,
                                                       IIf(IsDBNull(RowD("MENGE")), Nothing, RowD("MENGE")), RowD("ME").ToString, IIf(IsDBNull(RowD("DIENSTLEISTER_SATZ")), Nothing, RowD("DIENSTLEISTER_SATZ")),
                                                       Preis, 1, CInt(RowD("ID")), 0, True, "", "", RowD("KOPF").ToString, RowD("BEMERKUNG").ToString))
            ' Order and measure nodes carry the price subtotals; the measure node also the quantity.
            If Preis IsNot Nothing Then
                ' If(..., 0) starts an empty subtotal at zero, so the first priced record sets it
                ' and later records add to it.
                myList(INode1).PREIS = If(myList(INode1).PREIS, 0) + Preis
                myList(INode2).PREIS = If(myList(INode2).PREIS, 0) + Preis
            End If
            If Not IsDBNull(RowD("MENGE")) Then
                myList(INode2).MENGE = If(myList(INode2).MENGE, 0) + RowD("MENGE")
                ' The measure node shows the unit of its last record with a quantity.
                myList(INode2).EINHEIT = RowD("ME").ToString
            End If
        Next
        ' Binding builds the hierarchy from ID and PARENTID, and order nodes with parent 0 become
        ' roots.
        tlAK.DataSource = myList
        For ii = 0 To tlAK.GetNodeList.Count - 1
            ' Check marks are copied from each record's CHK value onto the bound nodes.
            tlAK.GetNodeList.Item(ii).Checked = tlAK.GetNodeList.Item(ii).GetValue("CHK")
        Next
        tlAK.ExpandAll()
        If myList.Count > 0 Then tlAK.BestFitColumns()
    End Sub

    Private Sub F_Rech_Waren_Forderung_ShownTree(sender As Object, e As EventArgs) Handles Me.Shown
        RefreshTree()
    End Sub

    Private Sub bbiAktualisieren_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAktualisieren.ItemClick
        RefreshTree()
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        alRun = New ArrayList
        Close()
    End Sub

    Private Sub bbiAuswahl_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAuswahl.ItemClick
        alRun = New ArrayList
        ' Only third-level nodes count, so checking records with ID_TYP 17 and 21 under one
        ' measure yields {"17,21", 0}.
        For Each nodeKopf As TreeListNode In tlAK.Nodes
            For Each nodeMass As TreeListNode In nodeKopf.Nodes
                Dim strIDs As String = ""
                For Each nodeDetail As TreeListNode In nodeMass.Nodes
                    If nodeDetail.Checked Then strIDs &= If(strIDs = "", "", ",") & nodeDetail.GetValue("ID_TYP").ToString
                Next
                ' The catalog entry is always 0 here, and a measure with no checked record adds no
                ' entry.
                If strIDs <> "" Then alRun.Add(New Object() {strIDs, 0})
            Next
        Next
        Close()
    End Sub

    Private Sub btsi_CheckedChanged(sender As Object, e As ItemClickEventArgs) Handles btsi.CheckedChanged
        btsi.Caption = IIf(btsi.Checked, ColString.Item("2902"), ColString.Item("2901"))
    End Sub

    Private Sub btsi_ItemClick(sender As Object, e As ItemClickEventArgs) Handles btsi.ItemClick
        ' The choice (one line per record or summed) is kept for C_Rech.ForderToWaren.
        C_Data.ExecuteSQL("UPDATE USERS SET FOERDER_UBERNAHME = " & IIf(btsi.Checked, 1, 0) & " WHERE ID = " & C_SharedData.ID_User)
    End Sub

    Private Sub tlAK_AfterCheckNode(sender As Object, e As NodeEventArgs) Handles tlAK.AfterCheckNode
        ' A checked group checks all rows below it; a group is checked only when all its rows are.
        For Each child As TreeListNode In e.Node.Nodes
            ' Two explicit levels are enough because checking an order reaches its measures and
            ' their records.
            child.Checked = e.Node.Checked
            For Each leaf As TreeListNode In child.Nodes
                leaf.Checked = e.Node.Checked
            Next
        Next
        ' Walking upward, each ancestor is checked only if all its children are, so unchecking one
        ' record clears its measure and its order.
        Dim parentNode As TreeListNode = e.Node.ParentNode
        While parentNode IsNot Nothing
            Dim bolAll As Boolean = True
            For Each child As TreeListNode In parentNode.Nodes
                If Not child.Checked Then bolAll = False
            Next
            parentNode.Checked = bolAll
            parentNode = parentNode.ParentNode
        End While
    End Sub

End Class
