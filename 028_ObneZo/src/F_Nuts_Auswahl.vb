' Shows a modal picker that lists NUTS regions as a four-level tree grouped by nation and levels
' one to three, and returns the IDs of the ticked leaf regions as a comma-separated string. Run
' stores the incoming selection in RetId so that RefreshGrid can tick those leaves, then clears
' RetId before the dialog opens. The toolbar handlers fill RetId and set bolRun. Run writes the
' result back only when bolRun is true.
Imports LanviVo
Public Class F_Nuts_Auswahl
    Dim bolRun As Boolean
    Dim RetId As String

    Public Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
    End Sub

    Public Function Run(Caption As String, ByRef SelID As String) As Boolean
        Me.Text = Caption
        ' RetId must hold the incoming IDs before RefreshGrid runs, because that is where the
        ' leaves get their initial ticks.
        RetId = SelID

        MidetorLocCore.C_Loc.LoadFormStrings(Me, True)
        RefreshGrid()
        LanviVo.C_Position.LoadFormDX(Me)
        bolRun = False
        ' Cleared so that the select button builds its list from scratch.
        RetId = ""

        ShowDialog()
        ' Closing with the close button or the window frame leaves bolRun false, so SelID keeps
        ' its old value.
        If bolRun Then SelID = RetId
        Return bolRun
    End Function

    Private Sub RefreshGrid()
        Dim Wrk As DataTable
        Dim I As Integer
        Dim bvw As DevExpress.XtraTreeList.Columns.TreeListColumn
        Dim N0 As DevExpress.XtraTreeList.Nodes.TreeListNode
        Dim N1 As DevExpress.XtraTreeList.Nodes.TreeListNode
        Dim N2 As DevExpress.XtraTreeList.Nodes.TreeListNode
        Dim N3 As DevExpress.XtraTreeList.Nodes.TreeListNode

        TreeList1.BeginUpdate()
        TreeList1.Columns.Clear()

        bvw = TreeList1.Columns.Add()
        bvw.Caption = "AAAAA"
        bvw.VisibleIndex = 0
        bvw.Width = TreeList1.Width

        TreeList1.EndUpdate()
        TreeList1.BeginUnboundLoad()

        Me.TreeList1.Nodes.Clear()

        N0 = Nothing
        N1 = Nothing
        N2 = Nothing
        N3 = Nothing

        Wrk = DorlaVex.C_Data.Table("SELECT NUTS.ID,T_NATIONEN.LANG,NUTS.LEVEL1,NUTS.LEVEL2,NUTS.LEVEL3 FROM NUTS LEFT JOIN T_NATIONEN ON T_NATIONEN.ID = NUTS.ID_T_NATIONEN ORDER BY T_NATIONEN.LANG,NUTS.LEVEL1,NUTS.LEVEL2,NUTS.LEVEL3")
        ' The rows are sorted, so a new parent node is needed only when that key or a higher one
        ' differs from the previous row. For example, (DE,A,B,x) followed by (DE,A,C,y) reuses the
        ' DE and A nodes and adds a second level-two node.
        For I = 0 To Wrk.Rows.Count - 1
            If I = 0 OrElse Wrk.Rows(I - 1)("LANG").ToString <> Wrk.Rows(I)("LANG").ToString Then
                N0 = TreeList1.AppendNode(New Object() {Wrk.Rows(I)("LANG").ToString}, CType(Nothing, DevExpress.XtraTreeList.Nodes.TreeListNode))
                N0.HasChildren = True
            End If
            If I = 0 OrElse Wrk.Rows(I - 1)("LANG").ToString <> Wrk.Rows(I)("LANG").ToString OrElse Wrk.Rows(I - 1)("LEVEL1").ToString <> Wrk.Rows(I)("LEVEL1").ToString Then
                N1 = TreeList1.AppendNode(New Object() {Wrk.Rows(I)("LEVEL1").ToString}, N0)
                N1.HasChildren = True
            End If
            If I = 0 OrElse Wrk.Rows(I - 1)("LANG").ToString <> Wrk.Rows(I)("LANG").ToString OrElse Wrk.Rows(I - 1)("LEVEL1").ToString <> Wrk.Rows(I)("LEVEL1").ToString OrElse Wrk.Rows(I - 1)("LEVEL2").ToString <> Wrk.Rows(I)("LEVEL2").ToString Then
                N2 = TreeList1.AppendNode(New Object() {Wrk.Rows(I)("LEVEL2").ToString}, N1)
                N2.HasChildren = True
            End If
            N3 = TreeList1.AppendNode(New Object() {Wrk.Rows(I)("LEVEL3").ToString}, N2)
            ' Only leaves carry a Tag, and the select button relies on this to skip group nodes.
            N3.Tag = Wrk.Rows(I)("ID").ToString
            ' Wrapping both sides in commas prevents partial matches. For example, ",3,15,"
            ' contains ",15," but not ",1,".
            If InStr("," & RetId & ",", "," & Wrk.Rows(I)("ID").ToString & ",") <> 0 Then
                TreeList1.SetNodeCheckState(N3, CheckState.Checked, True)
            Else
                TreeList1.SetNodeCheckState(N3, CheckState.Unchecked, True)
            End If
        Next
        Wrk = Nothing

        TreeList1.EndUnboundLoad()
        TreeList1.ExpandAll()
    End Sub

    Private Sub bbiKeine_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiKeine.ItemClick
        ' The none button confirms an empty selection, unlike a plain close.
        RetId = ""
        bolRun = True
        Me.Close()
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    Private Sub bbiAuswahl_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAuswahl.ItemClick
        For Each N As DevExpress.XtraTreeList.Nodes.TreeListNode In TreeList1.GetAllCheckedNodes
            ' Group nodes may be checked as well, but they have no Tag and so add nothing.
            If N.Tag IsNot Nothing Then RetId = RetId & IIf(RetId = "", "", ",") & N.Tag
        Next
        bolRun = True
        Me.Close()
    End Sub

    Private Sub F_Nuts_Auswahl_Closing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close, so the form's position is saved whichever button ends the dialog.
        LanviVo.C_Position.SaveFormDX(Me)
    End Sub
End Class
