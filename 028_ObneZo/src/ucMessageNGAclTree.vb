' A user control that shows access-right items in a checkbox tree and reports the Ids of the
' checked items. LoadData fills the tree before any selection exists. Checkbox ticks, row clicks
' and ClearSelection each raise SelectionChanged, so listeners can then read SelectedAclIds.
Option Strict On
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes

Public Class ucMessageNGAclTree

    Public Event SelectionChanged(sender As Object)

    Public Sub LoadData()

        ' Items whose parent value equals 0 become top-level nodes.
        tlAcl.RootValue = 0
        tlAcl.DataSource = C_MessageNG.LoadAclItems()
        ' Expands the top-level nodes so their direct children are visible.
        tlAcl.ExpandToLevel(0)

        Dim colString = MidetorLocCore.C_Loc.LoadColString(1, "422", "")
        ' The returned dictionary is read with the same key "422" that was requested.
        tlAcl.OptionsFind.FindNullPrompt = CStr(colString("422"))

    End Sub

    ''' <summary>Gibt die Ids der aktuell aktivierten (Checkbox) Zugriffsrechte aus.</summary>
    ReadOnly Property SelectedAclIds As List(Of Integer)
        Get
            ' Checked nodes whose record is not a MessageNGAclItem are dropped, and the list is
            ' empty when nothing is checked.
            Return tlAcl.GetAllCheckedNodes().
                Select(Function(n) TryCast(tlAcl.GetDataRecordByNode(n), MessageNGAclItem)).
                Where(Function(x) x Is Nothing = False).
                Select(Function(x) x.Id).
                ToList()
        End Get
    End Property

    ''' <summary>Setzt die Auswahl zurück (alle Häkchen entfernen).</summary>
    Public Sub ClearSelection()
        tlAcl.UncheckAll()
        RaiseEvent SelectionChanged(Me)
    End Sub

    Private Sub tlAcl_AfterCheckNode(sender As Object, e As NodeEventArgs) Handles tlAcl.AfterCheckNode
        RaiseEvent SelectionChanged(Me)
    End Sub

    ''' <summary>Hebt alle aktivierten (Checkbox) Zugriffsrechte fett hervor.</summary>
    Private Sub tlAcl_NodeCellStyle(ByVal sender As Object, ByVal e As GetCustomNodeCellStyleEventArgs) Handles tlAcl.NodeCellStyle

        ' Because this style is evaluated per painted cell, the bold text follows the node's
        ' current check state.
        If (e.Node.Checked = True) Then

            e.Appearance.FontStyleDelta = System.Drawing.FontStyle.Bold
        End If

    End Sub

    Private Sub tlAcl_RowClick(sender As Object, e As RowClickEventArgs) Handles tlAcl.RowClick
        Dim hitInfo As TreeListHitInfo = tlAcl.CalcHitInfo(e.Location)

        ' Nur reagieren, wenn in die Zeile geklickt wurde
        If hitInfo.HitInfoType = HitInfoType.Row OrElse hitInfo.HitInfoType = HitInfoType.Cell Then

            ' Node umgekehrt (De-)aktivieren
            e.Node.Checked = Not e.Node.Checked

            ' Event auslösen 
            RaiseEvent SelectionChanged(Me)
        End If
    End Sub

End Class
