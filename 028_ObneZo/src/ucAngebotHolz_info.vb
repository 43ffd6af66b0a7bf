' Shows the wood lines of one offer header in a grid and lets the user configure it through the
' column header menu. Run reads the header's stored configuration, a '|'-separated string of
' selected columns, a grouping flag and a group count, into the grid Tag, bolGrouping and
' NumberOfGroups, then calls RefreshGrid. RefreshGrid rebuilds all columns from the database and,
' unless read-only, writes the net wood price back to the header. The menu handlers change the
' selection or group settings, save them through C_Angebot.SaveCol and call RefreshGrid again, so
' Run must have set ID_KOPF first.
Imports JalviVia.C_GridDX
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DorlaVex
Imports JalviVia
Imports CalneRio
Imports CalbeTra
Imports MidetorLocCore
Imports MidetorNGgen
Imports System.Collections
Public Class ucAngebotHolz_info
    ''' <summary>
    ''' Count of leading visible columns marked for grouping, where 0 means none; set in Run and by
    ''' the column menu check item.
    ''' </summary>
    Private NumberOfGroups As Integer = 0
    Private ID_KOPF As Integer
    ''' <summary>
    ''' When True, the column menu gets no configuration items and RefreshGrid writes no prices
    ''' back.
    ''' </summary>
    Private bolReadOnly As Boolean

    Public Sub Run(_ID_KOPF As Integer, _bolReadOnly As Boolean)
        ID_KOPF = _ID_KOPF
        bolReadOnly = _bolReadOnly
        Dim dt_main = C_Data.Table("SELECT CONFIG_HOLZ FROM ANGEBOT_KOPF WHERE ID  = " & ID_KOPF)
        ' The settings are applied only when exactly one header row matches; otherwise the grid is
        ' left unchanged.
        If dt_main.Rows.Count = 1 Then
            cbMain = C_Gen.FillModuleColumns("ANGEBOT_HDS", "")
            Dim ArrayCol = Split(dt_main.Rows(0).Item(0).ToString, "|")
            ' Pads the split configuration to three entries, so parts missing from a shorter
            ' string become Nothing and the next lines turn them into defaults: no columns,
            ' grouping on, zero groups. Example: 'A;B' gives Tag 'A;B', grouping True and 0
            ' groups.
            ReDim Preserve ArrayCol(2)
            gvHolz.Tag = IIf(IsNothing(ArrayCol(0)), "", ArrayCol(0))
            bolGrouping = If(IsNothing(ArrayCol(1)), True, ArrayCol(1).ToString = "1")
            ' Prefixing '0' keeps an empty count convertible: '' becomes '0' and gives 0, while
            ' '3' becomes '03' and gives 3.
            NumberOfGroups = If(IsNothing(ArrayCol(2)), 0, "0" & ArrayCol(2).ToString)
            RefreshGrid()
        End If
        dt_main = Nothing
    End Sub
    Private Sub RefreshGrid()
        Dim str As String
        Dim loc = C_Loc.LoadColString(2, "575,723,724,725,726,2636", "")
        ' The derived one-row KOPF table guarantees one result row even when no names are stored,
        ' so Rows(0) exists; every name is then DBNull, which hides all twelve COL columns below.
        str = "SELECT COLUMN_NAME1,COLUMN_NAME2,COLUMN_NAME3,COLUMN_NAME4,COLUMN_NAME5,COLUMN_NAME6,COLUMN_NAME7,COLUMN_NAME8,COLUMN_NAME9,COLUMN_NAME10,COLUMN_NAME11,COLUMN_NAME12" & _
              " FROM (SELECT " & ID_KOPF & " AS ID) KOPF" & _
              " LEFT JOIN ANGEBOT_HOLZ_COLUMN_NAMES ON ID_ANGEBOT_KOPF = KOPF.ID"
        Dim Row = C_Data.Table(str).Rows(0)

        gvHolz.Columns.Clear()

        str = "SELECT ANGEBOT_HOLZ.COL1,ANGEBOT_HOLZ.COL2,ANGEBOT_HOLZ.COL3,ANGEBOT_HOLZ.COL4,ANGEBOT_HOLZ.COL5,ANGEBOT_HOLZ.COL6,ANGEBOT_HOLZ.COL7,ANGEBOT_HOLZ.COL8,ANGEBOT_HOLZ.COL9,ANGEBOT_HOLZ.COL10,ANGEBOT_HOLZ.COL11,ANGEBOT_HOLZ.COL12" & _
              ",ANGEBOT_HOLZ.MENGE,T_ME.KURZ AS ME,T_MWST.KURZ AS MWST,ANGEBOT_HOLZ.PREIS_EINH,ANGEBOT_HOLZ.PREIS,ANGEBOT_HOLZ.SUBTOTAL" & _
              ",ANGEBOT_HOLZ_ABSCHLAG.BEZEICHNUNG" & _
              " FROM ANGEBOT_HOLZ" & _
              " LEFT JOIN T_ME ON T_ME.ID = ANGEBOT_HOLZ.ID_T_ME" & _
              " LEFT JOIN T_MWST ON T_MWST.ID = ANGEBOT_HOLZ.ID_T_MWST" & _
              " LEFT JOIN ANGEBOT_HOLZ_ABSCHLAG ON ANGEBOT_HOLZ_ABSCHLAG.ID = ANGEBOT_HOLZ.ID_ANGEBOT_HOLZ_ABSCHLAG" & _
              " WHERE ANGEBOT_HOLZ.ID_ANGEBOT_KOPF = " & ID_KOPF & _
              " ORDER BY ANGEBOT_HOLZ.ID"
        ' Columns are generated from this SELECT, so the index-based captions below depend on its
        ' order: COL1 to COL12 are 0 to 11, MENGE is 12, ME 13, MWST 14, PREIS_EINH 15 and PREIS
        ' 16.
        gcHolz.DataSource = C_Data.Table(str)
        gvHolz.OptionsView.ShowColumnHeaders = True

        With gvHolz
            For i = 0 To 11
                If IsDBNull(Row("COLUMN_NAME" & i + 1)) Then
                    .Columns("COL" & i + 1).Visible = False
                Else
                    .Columns("COL" & i + 1).Caption = Row("COLUMN_NAME" & i + 1)
                End If
            Next
            .Columns(12).Caption = loc("575")
            gvColumnFormat(.Columns(12), "0.000")
            .Columns(13).Caption = loc("723")
            .Columns(14).Caption = loc("726")
            .Columns(15).Caption = loc("724") ' Einheitpreis
            gvColumnFormat(.Columns(15), "0.00")
            .Columns(16).Caption = loc("725")
            gvColumnFormat(.Columns(16), "0.00")
            .Columns("SUBTOTAL").Visible = False
            .Columns("BEZEICHNUNG").Caption = loc("2636")
            .Columns("BEZEICHNUNG").Visible = False
            ' The discount description column is shown only when at least one row has a non-empty
            ' value; DBNull gives an empty string here.
            For i = 0 To .RowCount - 1
                If .GetRowCellValue(i, "BEZEICHNUNG").ToString <> "" Then
                    .Columns("BEZEICHNUNG").Visible = True
                    Exit For
                End If
            Next

            Dim NETTOPREIS As String = ""
            ' The PREIS of the last row in ID order is taken as the net wood price. With no rows
            ' it stays empty and is stored as NULL.
            If gvHolz.RowCount <> 0 Then
                NETTOPREIS = c_format.to_string(gvHolz.GetRowCellValue(gvHolz.GetRowHandle(gvHolz.RowCount - 1), "PREIS"), "0.00")
            End If
            If Not bolReadOnly Then
                ' Commas are replaced so a decimal comma from formatting becomes a SQL decimal
                ' point. The second update must follow the first because it adds the new
                ' NETTOPREIS_HOLZ to NETTOPREIS_WAREN, counting one missing part as 0 and giving
                ' NULL only when both are missing.
                C_Data.ExecuteSQL("UPDATE ANGEBOT_KOPF SET NETTOPREIS_HOLZ = " & IIf(NETTOPREIS = "", "NULL", NETTOPREIS.Replace(",", ".")) & " WHERE ID  = " & ID_KOPF)
                C_Data.ExecuteSQL("UPDATE ANGEBOT_KOPF SET NETTOPREIS = CASE WHEN NETTOPREIS_WAREN IS NULL AND NETTOPREIS_HOLZ IS NULL THEN NULL ELSE ISNULL(NETTOPREIS_WAREN,0)+ISNULL(NETTOPREIS_HOLZ,0) END WHERE ID  = " & ID_KOPF)

            End If
        End With
        For i = 0 To gvHolz.Columns.Count - 1
            gvHolz.Columns(i).OptionsColumn.AllowMove = False
        Next

        ' Headers are hidden while the grid is empty.
        gvHolz.OptionsView.ShowColumnHeaders = (gvHolz.RowCount <> 0)
        gvHolz.BestFitColumns()
        gvHolz.OptionsFilter.AllowFilterEditor = False
        gvHolz.OptionsCustomization.AllowFilter = False
        gvHolz.OptionsCustomization.AllowSort = False

    End Sub

    ''' <summary>
    ''' Every built-in column menu item is hidden. GroupBy_id records where the group-box item sat,
    ''' and the column selection entry takes that position, caption and image. GroupBy_id stays 0 if
    ''' that item is absent.
    ''' </summary>
    Private Sub gvMain_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gvHolz.PopupMenuShowing
        Select Case e.MenuType
            Case DevExpress.XtraGrid.Views.Grid.GridMenuType.Column
                Dim cm As DevExpress.XtraGrid.Menu.GridViewColumnMenu = CType(e.Menu, DevExpress.XtraGrid.Menu.GridViewColumnMenu)
                Dim GroupBy_id As Integer
                For i = 0 To cm.Items.Count - 1
                    Select Case cm.Items(i).Tag
                        Case DevExpress.XtraGrid.Localization.GridStringId.MenuColumnGroup
                            cm.Items(i).Visible = False
                        Case DevExpress.XtraGrid.Localization.GridStringId.MenuColumnGroupBox
                            cm.Items(i).Visible = False
                            GroupBy_id = i
                        Case Else
                            cm.Items(i).Visible = False
                    End Select
                Next
                If Not bolReadOnly And Not IsNothing(cm.Column) Then
                    Dim ArrayCol = gvHolz.Tag.ToString.Split(";")
                    Dim AllowGrouped = True
                    ' Walks the selected columns up to the clicked one, pairing the nth selection
                    ' with the nth grid column. Grouping up to that column is enabled only if each
                    ' of these columns has a non-empty HAB entry.
                    For i = 0 To UBound(ArrayCol)
                        If C_Gen.GetColumn("HAB", ArrayCol(i), True, True) = "" Then
                            AllowGrouped = False
                        End If
                        If cm.Column.FieldName = gvHolz.Columns(i).FieldName Then
                            Exit For
                        End If
                    Next
                    Dim loc = C_Loc.LoadColString(0, "1460", "")
                    e.Menu.Items.Insert(GroupBy_id, New DevExpress.Utils.Menu.DXMenuItem(cm.Items(GroupBy_id).Caption, AddressOf OnSpaltenShow, cm.Items(GroupBy_id).Image))

                    ' The item is ticked when the clicked column lies within the grouped leading
                    ' columns, and its Tag holds the column's 1-based position. Example: with
                    ' NumberOfGroups 2, the column at VisibleIndex 1 shows ticked and the one at
                    ' VisibleIndex 2 does not.
                    Dim item = New DevExpress.Utils.Menu.DXMenuCheckItem(loc("1460") & " - " & cm.Column.Caption, cm.Column.VisibleIndex + 1 <= NumberOfGroups, Nothing, AddressOf OnCanMovedItemClick)
                    item.Tag = cm.Column.VisibleIndex + 1
                    item.Enabled = AllowGrouped
                    cm.Items.Add(item)
                    cm.Items.Add(New DevExpress.Utils.Menu.DXMenuCheckItem("Grouping", bolGrouping, Nothing, AddressOf OnCanGrouping))
                End If
            Case DevExpress.XtraGrid.Views.Grid.GridMenuType.Summary
                Dim fm As DevExpress.XtraGrid.Menu.GridViewFooterMenu = CType(e.Menu, DevExpress.XtraGrid.Menu.GridViewFooterMenu)
                For i = 0 To fm.Items.Count - 1
                    fm.Items(i).Visible = False
                Next
        End Select
    End Sub

    ''' <summary>
    ''' Hands the current selection to the column dialog. When the dialog returns True, the list is
    ''' read back, the ';'-joined Tag is rebuilt, each caption is looked up in cbMain, and
    ''' everything is saved with the unchanged group count before the grid is rebuilt. The dialog is
    ''' disposed either way.
    ''' </summary>
    Private Sub OnSpaltenShow()
        Dim SelectedCol = New ArrayList
        Dim Captions = New ArrayList
        Dim ArrayCol = gvHolz.Tag.ToString.Split(";")
        For i = 0 To UBound(ArrayCol)
            SelectedCol.Add(ArrayCol(i))
        Next
        Dim frm = New CalneRio.F_ColumnSelect
        If frm.Run("ANGEBOT_HDS", SelectedCol, cbMain) Then
            gvHolz.Tag = ""
            For i = 0 To SelectedCol.Count - 1
                gvHolz.Tag = gvHolz.Tag & IIf(gvHolz.Tag = "", "", ";") & SelectedCol(i)
                Dim Caption = C_Gen.GetColumnCaption(SelectedCol(i), cbMain)
                Captions.Add(Caption)
            Next
            C_Angebot.SaveCol(ID_KOPF, SelectedCol, Captions, NumberOfGroups)
            gvHolz.Columns.Clear()
            RefreshGrid()
        End If
        frm.Dispose()
    End Sub
    ''' <summary>
    ''' Column definitions of the ANGEBOT_HDS module, filled in Run and used for captions and by the
    ''' column dialog.
    ''' </summary>
    Dim cbMain As New CalbeTra.ModuleConfig
    Dim bolGrouping As Boolean
    ''' <summary>
    ''' Ticking sets the group count to the clicked column's position, so every column up to it is
    ''' grouped; unticking resets the count to 0. The count is saved with the grouping flag before
    ''' the grid is rebuilt.
    ''' </summary>
    Public Sub OnCanMovedItemClick(ByVal sender As Object, ByVal e As EventArgs)
        Dim item As DevExpress.Utils.Menu.DXMenuCheckItem = CType(sender, DevExpress.Utils.Menu.DXMenuCheckItem)
        If item.Checked Then
            NumberOfGroups = item.Tag
        Else
            NumberOfGroups = 0
        End If
        C_Angebot.SaveCol(ID_KOPF, bolGrouping, NumberOfGroups)
        RefreshGrid()
    End Sub

    ''' <summary>
    ''' Stores the Grouping check state, saves it with the current group count and rebuilds the
    ''' grid.
    ''' </summary>
    Public Sub OnCanGrouping(ByVal sender As Object, ByVal e As EventArgs)
        Dim item As DevExpress.Utils.Menu.DXMenuCheckItem = CType(sender, DevExpress.Utils.Menu.DXMenuCheckItem)
        bolGrouping = item.Checked
        C_Angebot.SaveCol(ID_KOPF, bolGrouping, NumberOfGroups)
        RefreshGrid()
    End Sub


    ''' <summary>
    ''' Data rows whose SUBTOTAL value is true are drawn bold and italic. Negative handles belong to
    ''' group rows and are skipped.
    ''' </summary>
    Private Sub gvMain_RowStyle(sender As Object, e As RowStyleEventArgs) Handles gvHolz.RowStyle
        Dim gv As GridView = sender
        If e.RowHandle >= 0 AndAlso sender.GetRow(e.RowHandle)("SUBTOTAL") Then
            e.Appearance.FontStyleDelta = FontStyle.Bold Or FontStyle.Italic
        End If
    End Sub

    Private Sub gcMain_Click(sender As Object, e As EventArgs) Handles gcHolz.Click

    End Sub

End Class
