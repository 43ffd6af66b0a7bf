' Lists the contracts linked to one contract head, grouped by the grid's second column with a row
' count per group, and opens a contract on double-click. Run loads captions, then binds the grid
' to Table using the head id and a 1 or 0 flag taken from bolZugeord. It adds the grouping only on
' the first call, expands all groups, and captions, formats or hides columns by field name. A
' double-click reads the row's ID, queries the type of that contract's address, and passes the ID
' and a form key built from that type to c_mdiRun.RunF_Vertrag.
Imports DevExpress.XtraGrid.Views.Grid

Imports JalviVia.C_GridDX
Imports DorlaVex.C_Data
Imports MidetorLocCore.C_Loc

Public Class ucVertragZugeord_info
    Dim ColString As Collection = Nothing

    ''' <summary>
    ''' ColString is loaded again on every call, and RefreshGrid-style captioning below depends on
    ''' it.
    ''' </summary>
    Public Sub Run(ByRef ID_VertragKopf As Integer, ByVal bolZugeord As Boolean)
        ColString = LoadColString(0,
                                "945,762,764,796,725,723", "")

        gcZugeord.DataSource = Table("midetor_VERTRAG_ZUGEORG_SEL",
                                     ParBindInt32("ID_VERTRAG_KOPF", ID_VertragKopf),
                                     ParBindInt32("IST_ZUGEORG", If(bolZugeord, 1, 0)))

        ' An empty GroupSummary marks the first call, so repeated Run calls neither regroup nor
        ' add a second count item.
        If gvZugeord.GroupSummary.Count = 0 Then
            ' The column is picked by position, not by name, so the grouping field depends on the
            ' column order of the bound data.
            gvZugeord.Columns(1).Group()
            ' The count is shown after the group value as "(n)", so a group holding 3 contracts
            ' shows "(3)".
            gvZugeord.GroupSummary.Add(New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Count,
                                       gvZugeord.Columns(1).FieldName, Nothing, "({0})"))
        End If

        ' Groups are expanded after each rebind, so every contract row is visible at once.
        gvZugeord.ExpandAllGroups()

        With gvZugeord
            For i As Integer = 0 To .Columns.Count - 1
                .Columns(i).OptionsColumn.AllowMove = False
                .Columns(i).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
                .Columns(i).OptionsFilter.AllowFilter = False
                ' ID is hidden but stays in the data, and the double-click handler reads it
                ' through GetRowCellValue.
                If .Columns(i).FieldName = "ID" Then .Columns(i).Visible = False

                Select Case .Columns(i).FieldName
                    Case "T_KAT_ADRESS_NAME" : .Columns(i).Caption = ColString("945")
                    Case "VERTRAG_NUMMER" : .Columns(i).Caption = ColString("762")
                    Case "DATUM_VERTRAG" : .Columns(i).Caption = ColString("764")
                    Case "ADR_VERTRAG" : .Columns(i).Caption = ColString("796")
                    Case "SUMPREIS" : .Columns(i).Caption = ColString("725") : gvColumnFormat(.Columns(i), "0.00")
                    Case "ZUME_KURZ" : .Columns(i).Caption = ColString("723")

                    ' Unlisted fields are also removed from the customization form, so users
                    ' cannot bring them back.
                    Case Else : .Columns(i).Visible = False : .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next
        End With
    End Sub

    Private Sub gvPreise_PopupMenuShowing(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) _
        Handles gvZugeord.PopupMenuShowing
        AllMenuInVisible(e)
    End Sub

    Private Sub gvZugeord_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles gvZugeord.DoubleClick
        Dim View As GridView = CType(sender, GridView)
        Dim pt As Point = View.GridControl.PointToClient(Control.MousePosition)
        Dim info As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = View.CalcHitInfo(pt)
        If info.InRow Then
            Dim idKopf As Integer = 0
            ' If the cell is empty or not numeric, TryParse fails and idKopf stays 0.
            Integer.TryParse(Convert.ToString(gvZugeord.GetRowCellValue(info.RowHandle, "ID")), idKopf)
            Dim DtTemp As DataTable = Table("SELECT T_KAT_ADRESS.TYP " &
            "FROM T_KAT_ADRESS " &
            "INNER JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID_T_KAT_ADRESS = T_KAT_ADRESS.ID " &
            "WHERE VERTRAG_KOPF.ID = " & idKopf)

            ' Group rows have negative row handles, so only data rows open a contract.
            If info.RowHandle >= 0 Then
                ' The form key is "HOLZVERTRAGE_" followed by the TYP value of the first result
                ' row; for example, TYP 2 gives "HOLZVERTRAGE_2".
                c_mdiRun.RunF_Vertrag(ParentForm, gvZugeord.GetRowCellValue(info.RowHandle, "ID"),
                                  "HOLZVERTRAGE_" & DtTemp.Rows(0)("TYP"))
            End If
        End If
    End Sub

End Class
