' Handles the main form's selection-model change and the navigation tree's click, double-click and
' styling events. Selection_Changed copies the chosen item into the selection status item and
' rebuilds the shared MainFrom and MainWhere SQL parts from the focused tree node. It can narrow
' those parts by the selection tag and an exit-date filter, then records the visible grid columns
' and refreshes the grid. Tree clicks close owned forms, while double-clicks start an import or
' open the node.
Imports MidetorNGgen
Imports MidetorNGgen.C_Gen
Imports MidetorNGgen.C_Selection
Imports ObneZo.C_Main
Imports ObneZo.C_Main_TreeView

Imports LanviVo
Imports CalbeTra.c_format
Imports LanreTo.ModulDeclarations
Imports DevExpress.XtraTreeList
Imports System.Windows.Forms

Imports JaldeRio
Imports DevExpress.XtraGrid.Views.Base
Imports System.Drawing
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraBars

Partial Public Class F_Main_Ribb
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


#Region "Selection_Changed"
    Private Sub Selection_Changed(sender As Object, e As ItemClickEventArgs, bolChangeKombi As Boolean, bolRefreshGrid As Boolean)

        ' e is Nothing when the method is called directly with the item link as sender; sender is
        ' late-bound, so sender.Item is resolved at run time.
        If e Is Nothing Then
            bsiModel_Selektion.Caption = sender.Item.Caption
            bsiModel_Selektion.Tag = sender.Item.Tag
            bsiModel_Selektion.Name = sender.Item.Name

        Else
            bsiModel_Selektion.Caption = e.Item.Caption
            bsiModel_Selektion.Tag = e.Item.Tag
            bsiModel_Selektion.Name = e.Item.Name
        End If

        ' Both parts are cleared so that SQL from the previous selection does not carry into the
        ' new one.
        MainFrom = ""
        MainWhere = ""

        MainFromWhere(tlSelNodeKey, MainFrom, MainWhere, LanviVo.C_SharedData.ID_ACL)

        Dim strSelectedIDs As String = ""
        ' A non-numeric name or a name of 0 adds no filter; only a nonzero numeric name turns the
        ' tag into extra SQL.
        If IsNumeric(bsiModel_Selektion.Name) Then
            If bsiModel_Selektion.Name <> 0 Then


                C_Sel.KonvToSQL(bsiModel_Selektion.Tag, tlSelNodeKey, MainFrom, MainWhere)
            End If
        End If
        If bolChangeKombi Then
            'Change in KombiModel
            'Call Selection then Spaltenmodel
            KombiModel_Changed(bsiKombiModell.ItemLinks(0), Nothing)
        End If

        If tlSelNodeKey() = "MITARBEIT_MONATRAP" Then
            ' The cutoff is the first day of the month, taken from beiDateFrom or else from today;
            ' for example, 17.03 gives 01.03, so employees leaving on or after 01.03 stay listed.
            Dim xxDate As Date = New Date(DateTime.Now.Year, DateTime.Now.Month, 1)
            If beiDateFrom.EditValue IsNot Nothing Then
                xxDate = New Date(CDate(beiDateFrom.EditValue).Year, CDate(beiDateFrom.EditValue).Month, 1)
            End If


            MainFrom = C_Gen.GetFrom(C_Gen.TypGen(tlSelNodeKey), 351, MainFrom)
            ' The IIf adds " AND " only when MainWhere already holds a condition.
            MainWhere = MainWhere & IIf(MainWhere = "", "", " AND ") &
                    " ( ADR_ARB_LOHN.DATUM_AUSTRITT IS NULL OR " &
                    "ADR_ARB_LOHN.DATUM_AUSTRITT >=" & TransDate_toSQL(xxDate.ToString("dd.MM.yyyy")) & " )"
            strSelectedIDs = GetSelectedIDs(True)
        End If
        ' Column bookkeeping and grid refresh are skipped while bolLoad is set.
        If Not bolLoad Then


            'Selektion leeren
            bsiModel_Spalten.Tag = ""

            'Neue Selektion aufbereiten
            For x As Integer = 0 To gvMain.Columns.Count - 1
                If gvMain.Columns(x).Visible Then
                    ' The text after the first underscore of the column Tag becomes the number, so
                    ' "COL_12" and "COL_15" give "12;15"; a non-numeric remainder makes
                    ' Convert.ToInt32 throw.
                    bsiModel_Spalten.Tag = bsiModel_Spalten.Tag &
                    IIf(bsiModel_Spalten.Tag = "", "", ";") &
                    Convert.ToInt32(Mid(gvMain.Columns(x).Tag, InStr(gvMain.Columns(x).Tag, "_") + 1))

                End If
            Next
            'Grid update
            If bolRefreshGrid Then
                ' strSelectedIDs is filled only in the MITARBEIT_MONATRAP case and is empty
                ' otherwise.
                RefreshListView(strSelectedIDs)
            End If
        End If

    End Sub

#End Region

    Private Sub nbc_tl_BeforeFocusNode(ByVal sender As Object, ByVal e As DevExpress.XtraTreeList.BeforeFocusNodeEventArgs) Handles nbc_tl.BeforeFocusNode
    End Sub
    Private Sub tl_Click(sender As Object, e As EventArgs) Handles nbc_tl.Click

        Try

            ' If any Close throws, the message is shown and the remaining owned forms stay open.
            For Each FRM As System.Windows.Forms.Form In Me.OwnedForms
                FRM.Close()
            Next
        Catch ex As Exception
            C_MssgBox.ucMssgBox(ex.Message.ToString, ucMssgBoxTyp.Info_ok, "", "")
        End Try

    End Sub

    Private Sub tl_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles nbc_tl.DoubleClick
        If sender.FocusedNode Is Nothing Then Exit Sub


        ' Import nodes trigger the read-in button; other nodes open through tvNode_DoubleClick,
        ' with a read-only flag from C_Rights for the node's tag.
        Select Case tlSelNodeKey()
            Case "IMPELDAT", "IMPORTFHP", "IMPORTNGDATEI", "IMPORTWFP", "IMPORTCIM", "IMPORTVERTRAG"

                bbiEinlesen.PerformClick()

            Case Else
                tvNode_DoubleClick(Me, sender.focusednode.tag, C_Rights.IsNodeReadOnly(sender.FocusedNode.Tag))


        End Select
    End Sub
    Private Sub tl_NodeCellStyle(ByVal sender As Object, ByVal e As GetCustomNodeCellStyleEventArgs) Handles nbc_tl.NodeCellStyle
        ' Nodes with children are drawn bold and leaves regular.
        e.Appearance.FontStyleDelta = CInt(IIf(e.Node.HasChildren, FontStyle.Bold, FontStyle.Regular))


    End Sub
End Class
