' Shows a modal grid over the temporary table #TMP_NH in which only the NH_ANTEIL percentage can
' be edited, and reports whether the user confirmed. Run loads the rows with a joined SELECT, sets
' up the columns and blocks in ShowDialog. Each edited percentage is written straight back to
' #TMP_NH, and the derived KUBNH cell is recomputed on the client. bolRun is reset before the
' dialog opens and set only by OK, so closing any other way returns False, but Cancel does not
' undo updates already sent.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports DevExpress.XtraBars
Imports DorlaVex.C_Data
Imports LanviVo.C_Position
Imports CalbeTra.c_format
Imports MidetorLocCore.C_Loc
Imports JalviVia.C_GridDX
Imports DevExpress.XtraEditors.Repository
Imports ValvaLia.C_Focus
Imports JalviVia.C_ToolTipDX

Public Class F_HAB_NHholz

    Private bolRun As Boolean
    ''' <summary>
    ''' The captions in Run are looked up by these numeric string keys.
    ''' </summary>
    Private ReadOnly ColString As Collection = LoadColString(0, "487,4702,950,949,340,576,4703,4705", "")
    Private strFrmatKub As String
    Private ReadOnly currentSkin As DevExpress.Skins.Skin = DevExpress.Skins.CommonSkins.GetSkin(DevExpress.LookAndFeel.UserLookAndFeel.Default)


    Public Function Run(ByVal MengeRundungEinzel As Integer) As Boolean
        LoadFormStrings(Me, True)

        ' Builds the display format from the rounding digits, for example 2 gives "0" & "." & "00"
        ' = "0.00" and 0 gives "0".
        strFrmatKub = "0" & IIf(MengeRundungEinzel = 0, "", ".") & StrDup(MengeRundungEinzel, "0")
        ' WO joins WO1 to WO6 with "/ " separators and skips NULL parts. KUBNH rounds to the same
        ' digit count as strFrmatKub, so KUBATUR 12.5 with NH_ANTEIL 40 and two digits gives 5.00.
        Dim strSQL As String = "SELECT A.ID,T_HOLZART.KURZ HA,H.KURZ NH," &
                    "ISNULL(T_QUASATOR.WO1,'')+" &
                    "(CASE WHEN T_QUASATOR.WO2 IS NULL THEN '' ELSE '/ '+T_QUASATOR.WO2 END)+" &
                    "(CASE WHEN T_QUASATOR.WO3 IS NULL THEN '' ELSE '/ '+T_QUASATOR.WO3 END)+" &
                    "(CASE WHEN T_QUASATOR.WO4 IS NULL THEN '' ELSE '/ '+T_QUASATOR.WO4 END)+" &
                    "(CASE WHEN T_QUASATOR.WO5 IS NULL THEN '' ELSE '/ '+T_QUASATOR.WO5 END)+" &
                    "(CASE WHEN T_QUASATOR.WO6 IS NULL THEN '' ELSE '/ '+T_QUASATOR.WO6 END) AS WO," &
                    "T_NA.KURZ NA,T_KALAMITAET.KURZ KA,A.KUBATUR,A.NH_ANTEIL,ROUND(A.KUBATUR*A.NH_ANTEIL/100," & MengeRundungEinzel & ") KUBNH " &
                    "FROM #TMP_NH A " &
                    "LEFT JOIN T_HOLZART ON T_HOLZART.ID = A.ID_T_HOLZART " &
                    "LEFT JOIN T_HOLZART H ON H.ID = A.ID_T_HOLZART_NH " &
                    "LEFT JOIN T_QUASATOR ON T_QUASATOR.ID = A.ID_T_QUASATOR " &
                    "LEFT JOIN T_NA ON T_NA.ID = A.ID_T_NA " &
                    "LEFT JOIN T_KALAMITAET ON T_KALAMITAET.ID = A.ID_T_KALAMITAET"

        gcMain.DataSource = Table(strSQL)
        With gvMain
            ' Every column is locked against moving, sorting, filtering and tabbing. Only
            ' NH_ANTEIL gets tab stop and an editor back. Unlisted fields such as ID are hidden
            ' but stay in the data source, because CellValueChanged needs ID for its WHERE clause.
            For i = 0 To .Columns.Count - 1
                .Columns(i).OptionsColumn.AllowMove = False
                .Columns(i).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
                .Columns(i).OptionsFilter.AllowFilter = False
                .Columns(i).OptionsColumn.TabStop = False
                Select Case .Columns(i).FieldName
                    Case "HA"
                        .Columns(i).Caption = CStr(ColString.Item("487"))
                    Case "NH"
                        .Columns(i).Caption = CStr(ColString.Item("4702"))
                    Case "WO"
                        .Columns(i).Caption = CStr(ColString.Item("950"))
                    Case "NA"
                        .Columns(i).Caption = CStr(ColString.Item("340"))
                    Case "KA"
                        .Columns(i).Caption = CStr(ColString.Item("949"))
                    Case "KUBATUR"
                        .Columns(i).Caption = CStr(ColString.Item("576"))
                        gvColumnFormat(.Columns(i), strFrmatKub)
                    Case "NH_ANTEIL"
                        .Columns(i).Caption = CStr(ColString.Item("4703"))
                        .Columns(i).OptionsColumn.TabStop = True
                        .Columns(i).ColumnEdit = FormatColNum("#0")
                        ' The calculator editor's key hook handles Enter navigation in
                        ' ri_QueryProcessKey.
                        AddHandler CType(.Columns(i).ColumnEdit, RepositoryItemCalcEdit).QueryProcessKey, AddressOf ri_QueryProcessKey
                    Case "KUBNH"
                        .Columns(i).Caption = CStr(ColString.Item("4705"))
                        gvColumnFormat(.Columns(i), strFrmatKub)
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next
        End With
        LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcMain})
        ' Reset before the dialog opens so that only bbiOK can make Run return True.
        bolRun = False
        ShowDialog()
        Run = bolRun
    End Function


    Private Sub gvMain_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gvMain.PopupMenuShowing
        AllMenuInVisible(e)
    End Sub


    Private Sub gvMain_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gvMain.CellValueChanged
        Select Case e.Column.FieldName
            Case "NH_ANTEIL"
                ' An empty cell writes NULL. Numbers use the invariant culture so the SQL literal
                ' always has a point as its decimal separator, whatever the user's locale.
                ExecuteSQL("UPDATE #TMP_NH SET NH_ANTEIL = " & If(e.Value.ToString = "", "NULL", CDec(e.Value).ToString(System.Globalization.CultureInfo.InvariantCulture)) & " WHERE ID = " & gvMain.GetFocusedRowCellValue("ID").ToString)
                ' Mirrors the SQL KUBNH expression locally, for example KUBATUR 10 with share 25
                ' gives 2.5, shown as "2.50". The cell is left blank when KUBATUR is empty or the
                ' share is empty or zero.
                If gvMain.GetFocusedRowCellValue("KUBATUR").ToString = "" Then
                    gvMain.SetFocusedRowCellValue("KUBNH", DBNull.Value)
                ElseIf e.Value.ToString = "" OrElse e.Value = 0 Then
                    gvMain.SetFocusedRowCellValue("KUBNH", DBNull.Value)
                Else
                    gvMain.SetFocusedRowCellValue("KUBNH", to_string(gvMain.GetFocusedRowCellValue("KUBATUR") * e.Value / 100, strFrmatKub))
                End If
        End Select
    End Sub


    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        Close()
    End Sub

    Private Sub bbiOK_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiOK.ItemClick
        ' Commits a pending edit first, so CellValueChanged still fires and the UPDATE runs before
        ' the dialog closes.
        gvMain.CloseEditor()
        gvMain.UpdateCurrentRow()
        bolRun = True
        Close()
    End Sub


    Private Sub gvMain_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gvMain.CustomDrawCell
        ' Paints every cell except NH_ANTEIL in the skin's disabled colours, marking it as
        ' read-only.
        If e.Column IsNot gvMain.Columns("NH_ANTEIL") Then
            With CType(e.Cell, DevExpress.XtraGrid.Views.Grid.ViewInfo.GridCellInfo)
                .Appearance.BackColor = currentSkin.Colors.GetColor(DevExpress.Skins.CommonColors.DisabledControl)
                .Appearance.ForeColor = currentSkin.Colors.GetColor(DevExpress.Skins.CommonColors.DisabledText)
            End With
        End If
    End Sub


    Private Sub gvMain_ShowingEditor(sender As Object, e As CancelEventArgs) Handles gvMain.ShowingEditor
        ' An editor may open only in a data row (handle 0 or more) and only in the NH_ANTEIL
        ' column.
        If gvMain.FocusedRowHandle < 0 OrElse gvMain.FocusedColumn.FieldName <> "NH_ANTEIL" Then e.Cancel = True
    End Sub


    Private Sub F_HAB_NHholz_Closing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Saves the grid layout on every close path, whether OK, Cancel or the window button.
        SaveFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcMain})
    End Sub


    Private Sub ri_QueryProcessKey(sender As Object, e As DevExpress.XtraEditors.Controls.QueryProcessKeyEventArgs)
        ' Enter moves down one row, and on the last row it moves focus to the OK button.
        If e.KeyData = Keys.Enter Then
            If gvMain.IsLastRow Then
                SetFocus(Me, bbiOK)
            Else
                gvMain.MoveNext()
            End If
        End If
    End Sub


    Private Sub F_HAB_NHholz_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Opens the first row's share editor at once, and does nothing when the grid is empty.
        If gvMain.RowCount > 0 Then
            gvMain.FocusedRowHandle = 0
            gvMain.FocusedColumn = gvMain.Columns("NH_ANTEIL")
            gvMain.ShowEditor()
        End If
    End Sub
End Class
