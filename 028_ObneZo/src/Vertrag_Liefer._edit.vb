' Builds and runs the delivery-plan grid for one contract. GetTimeZone reads the ACL rows that the
' original and current ACL allow, and marks each one checked when VERTRAG_RAHMEN links it to the
' contract. Under each ACL row it adds one row per row of dtMenge. It then adds a target/actual
' integer column pair for every period between LIEFERZEIT_VON and LIEFERZEIT_BIS at the
' granularity chosen by Kod, and binds the table to bgcPlan under banded headers. GetTimeZone
' reads the class fields IdVertragKopf, IdAclOrg, the two dates, bolRahmenVertrag and dtMenge, so
' they need their values before it runs. The toolbar handlers set or clear every check box or
' export the grid, and a helper turns the first row of a custom stored procedure's result into a
' prompt that yields 1 or -1.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.Skins
Imports DorlaVex
Imports LanviVo
Imports CalbeTra
Imports JalviVia

Partial Public Class ucVertragLiefer_edit
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Contract head whose VERTRAG_RAHMEN rows decide which ACL rows start out checked in the plan
    ''' grid.
    ''' </summary>
    Private IdVertragKopf As Integer
    ''' <summary>
    ''' Compared with C_SharedData.ID_ACL to choose the ACL query and the CHK column's visibility; 0
    ''' means every ACL not flagged UNZULASSIG is listed.
    ''' </summary>
    Private IdAclOrg As Integer

    ''' <summary>
    ''' Start and end of the delivery period; when the end year is before the start year, the period
    ''' loops never run and no period columns are created.
    ''' </summary>
    Private LIEFERZEIT_VON As Date
    Private LIEFERZEIT_BIS As Date

    ''' <summary>
    ''' When set and IdAclOrg differs from the current ACL, only the current ACL is listed; when set
    ''' and they are equal, the CHK column is shown.
    ''' </summary>
    Private bolRahmenVertrag As Boolean
    ''' <summary>
    ''' Its rows are repeated under every ACL row, so it must not be Nothing and needs the columns
    ''' BEZEICHNUNG and ID.
    ''' </summary>
    Private dtMenge As DataTable

#Region "Plan"
    ''' <summary>
    ''' Kod "" adds no period columns, and "1" to "6" pick day, year, half-year, quarter, month or
    ''' week as the case comments say. s2 collects the band captions, and its Count is the index of
    ''' the next SOLL_COLn/IST_COLn pair, so column names and captions stay aligned. A jump to exit_
    ''' leaves the grid untouched.
    ''' </summary>
    Private Sub GetTimeZone(Kod As String)
        Dim idx As Integer
        Dim s1 As New List(Of MyList)

        Dim s2 As New ArrayList
        Dim idcol As Integer

        Dim dr1 As DataRow
        Dim dt1 As New DataTable
        dt1.Columns.Add("ID", Type.GetType("System.Int32"))
        dt1.Columns.Add("CHK", Type.GetType("System.Boolean"))
        dt1.Columns.Add("ACL", Type.GetType("System.String"))
        dt1.Columns("ACL").Caption = ColString.Item("6")
        dt1.Columns.Add("ID_VERTRAG_MENGEN", Type.GetType("System.Int32"))

        Dim StrSelectAcl As String = ""
        Dim StrUntergeordnetAcl As String = ""
        Dim DrAcl As DataRow()
        Dim dtVertragRahmen As DataTable

        Dim dtAcl As DataTable
        ' Framework contract viewed from an ACL other than the original one: the list holds only
        ' the current ACL.
        If bolRahmenVertrag AndAlso IdAclOrg <> C_SharedData.ID_ACL Then ' Kdazugeorgnete Acl
            StrSelectAcl = "SELECT ID,KURZ FROM ACL" &
                                   " WHERE ID = " & C_SharedData.ID_ACL
        Else
            If IdAclOrg <> 0 Then
                ' The literal 0 placed before IdAclOrg still parses as the same number, for
                ' example 012 for 12.
                StrSelectAcl = " SELECT * FROM ACL" &
                               " WHERE ACL.ID = 0" & IdAclOrg
                dtAcl = C_Data.Table(StrSelectAcl)
                If dtAcl.Rows.Count > 0 Then
                    ' A value in ID_ACL_0 limits the list to the original ACL itself. Otherwise
                    ' the first non-null level from ID_ACL_1 to ID_ACL_4 selects every ACL that
                    ' shares that level value.
                    If Not IsDBNull(dtAcl.Rows(0).Item("ID_ACL_0")) Then
                        StrUntergeordnetAcl = "ACL.ID = " & IdAclOrg
                    Else
                        If Not IsDBNull(dtAcl.Rows(0).Item("ID_ACL_1")) Then
                            StrUntergeordnetAcl = "ACL.ID_ACL_1 = " & dtAcl.Rows(0).Item("ID_ACL_1")
                        ElseIf Not IsDBNull(dtAcl.Rows(0).Item("ID_ACL_2")) Then
                            StrUntergeordnetAcl = "ACL.ID_ACL_2 = " & dtAcl.Rows(0).Item("ID_ACL_2")
                        ElseIf Not IsDBNull(dtAcl.Rows(0).Item("ID_ACL_3")) Then
                            StrUntergeordnetAcl = "ACL.ID_ACL_3 = " & dtAcl.Rows(0).Item("ID_ACL_3")
                        ElseIf Not IsDBNull(dtAcl.Rows(0).Item("ID_ACL_4")) Then
                            StrUntergeordnetAcl = "ACL.ID_ACL_4 = " & dtAcl.Rows(0).Item("ID_ACL_4")
                        End If
                    End If
                End If
                dtAcl = Nothing
                ' No ACL row found, or every level column null: nothing is built.
                If StrUntergeordnetAcl = "" Then
                    GoTo exit_
                End If

                StrSelectAcl = "SELECT ID,KURZ FROM ACL" &
                               " WHERE " & StrUntergeordnetAcl &
                               " AND ISNULL(UNZULASSIG,0) = 0 ORDER BY ACL "
            Else
                StrSelectAcl = "SELECT ID,KURZ FROM ACL" &
                               " WHERE ISNULL(UNZULASSIG,0) = 0 ORDER BY ACL "
            End If
        End If

        ' ACL ids already linked to this contract; each listed ACL is checked by searching this
        ' table.
        dtVertragRahmen = DorlaVex.C_Data.Table("SELECT VERTRAG_RAHMEN.ID_ACL" &
                                  " FROM VERTRAG_RAHMEN" &
                                  " WHERE VERTRAG_RAHMEN.ID_VERTRAG_KOPF = " & IdVertragKopf)

        Dim dtAcl_ = C_Data.Table(StrSelectAcl)

        ' Each ACL row is followed by one row per dtMenge row. The ACL row carries the link flag
        ' and a null ID_VERTRAG_MENGEN. Each quantity row repeats the ACL ID, is unchecked and
        ' shows BEZEICHNUNG in the ACL column. For example, 2 ACLs and 3 quantity rows give 8
        ' rows.
        For i As Integer = 0 To dtAcl_.Rows.Count - 1
            dr1 = dt1.NewRow
            dr1("ID") = dtAcl_.Rows(i).Item("ID")
            DrAcl = dtVertragRahmen.Select("ID_ACL = " & dr1("ID"))
            dr1("CHK") = DrAcl.Length <> 0
            dr1("ACL") = dtAcl_.Rows(i).Item("KURZ").ToString
            dt1.Rows.Add(dr1)
            For j As Integer = 0 To dtMenge.Rows.Count - 1
                dr1 = dt1.NewRow()
                dr1("ID") = dtAcl_.Rows(i).Item("ID")
                dr1("CHK") = False
                dr1("ACL") = dtMenge(j).Item("BEZEICHNUNG").ToString
                dr1("ID_VERTRAG_MENGEN") = dtMenge(j).Item("ID")
                dt1.Rows.Add(dr1)
            Next
        Next
        dtAcl_ = Nothing

        ' Period columns are added only when rows exist; otherwise s2 stays empty and only the
        ' total columns follow.
        If dt1.Rows.Count > 0 Then

            Select Case Kod
                Case ""
                ' Day granularity yields a single column pair rather than one per day.
                Case 1 'Tag
                    dt1.Columns.Add("SOLL_COL" & s2.Count, Type.GetType("System.Int32"))
                    dt1.Columns.Add("IST_COL" & s2.Count, Type.GetType("System.Int32"))
                    s2.Add(c_vertrag.Conv_Monat_Jahr_To_Txt(1, 0, 0))
                Case 2 'Jahr
                    For i As Integer = (Year(LIEFERZEIT_VON)) To (Year(LIEFERZEIT_BIS))
                        dt1.Columns.Add("SOLL_COL" & s2.Count, Type.GetType("System.Int32"))
                        dt1.Columns.Add("IST_COL" & s2.Count, Type.GetType("System.Int32"))
                        s2.Add(c_vertrag.Conv_Monat_Jahr_To_Txt(2, i, 0))
                    Next

                ' The first year starts at the half holding the start month, the last year ends at
                ' the half holding the end month, and years in between get both halves. A start in
                ' September of year Y and an end in March of Y+2 give Y/2, Y+1/1, Y+1/2 and Y+2/1:
                ' four pairs.
                Case 3 'HalbJahr
                    For i As Integer = (Year(LIEFERZEIT_VON)) To (Year(LIEFERZEIT_BIS))
                        If i = Year(LIEFERZEIT_VON) Then
                            Select Case Month(LIEFERZEIT_VON)
                                Case 1, 2, 3, 4, 5, 6
                                    idx = 1
                                Case 7, 8, 9, 10, 11, 12
                                    idx = 2
                            End Select
                        Else
                            idx = 1
                        End If
                        If i = Year(LIEFERZEIT_BIS) Then
                            Select Case Month(LIEFERZEIT_BIS)
                                Case 1, 2, 3, 4, 5, 6
                                    idcol = 1
                                Case 7, 8, 9, 10, 11, 12
                                    idcol = 2
                            End Select
                        Else
                            idcol = 2
                        End If
                        For j As Integer = idx To idcol
                            dt1.Columns.Add("SOLL_COL" & s2.Count, Type.GetType("System.Int32"))
                            dt1.Columns.Add("IST_COL" & s2.Count, Type.GetType("System.Int32"))
                            s2.Add(c_vertrag.Conv_Monat_Jahr_To_Txt(3, i, j))
                        Next
                    Next
                ' Months map to quarters 1–3, 4–6, 7–9 and 10–12. Only the first and last years
                ' are trimmed to the quarters holding the start and end months.
                Case 4 'Quartal
                    For i As Integer = (Year(LIEFERZEIT_VON)) To (Year(LIEFERZEIT_BIS))
                        If i = Year(LIEFERZEIT_VON) Then
                            Select Case Month(LIEFERZEIT_VON)
                                Case 1, 2, 3
                                    idx = 1
                                Case 4, 5, 6
                                    idx = 2
                                Case 7, 8, 9
                                    idx = 3
                                Case 10, 11, 12
                                    idx = 4
                            End Select
                        Else
                            idx = 1
                        End If
                        If i = Year(LIEFERZEIT_BIS) Then
                            Select Case Month(LIEFERZEIT_BIS)
                                Case 1, 2, 3
                                    idcol = 1
                                Case 4, 5, 6
                                    idcol = 2
                                Case 7, 8, 9
                                    idcol = 3
                                Case 10, 11, 12
                                    idcol = 4
                            End Select
                        Else
                            idcol = 4
                        End If
                        For j As Integer = idx To idcol
                            dt1.Columns.Add("SOLL_COL" & s2.Count, Type.GetType("System.Int32"))
                            dt1.Columns.Add("IST_COL" & s2.Count, Type.GetType("System.Int32"))
                            s2.Add(c_vertrag.Conv_Monat_Jahr_To_Txt(4, i, j))
                        Next
                    Next

                ' A start in November and an end in February of the next year give the months 11,
                ' 12, 1 and 2.
                Case 5 'Monat
                    For i As Integer = (Year(LIEFERZEIT_VON)) To (Year(LIEFERZEIT_BIS))
                        If i = Year(LIEFERZEIT_VON) Then
                            idx = Month(LIEFERZEIT_VON)
                        Else
                            idx = 1
                        End If
                        If i = Year(LIEFERZEIT_BIS) Then
                            idcol = Month(LIEFERZEIT_BIS)
                        Else
                            idcol = 12
                        End If
                        For j As Integer = idx To idcol
                            dt1.Columns.Add("SOLL_COL" & s2.Count, Type.GetType("System.Int32"))
                            dt1.Columns.Add("IST_COL" & s2.Count, Type.GetType("System.Int32"))
                            s2.Add(c_vertrag.Conv_Monat_Jahr_To_Txt(5, i, j))
                        Next
                    Next

                Case 6 'Woche

                    For i As Integer = (Year(LIEFERZEIT_VON)) To (Year(LIEFERZEIT_BIS))
                        If i = Year(LIEFERZEIT_VON) Then
                            ' Weeks start on Monday, and week 1 is the first week with at least
                            ' four days in the new year. Early January can therefore fall in a
                            ' high week number of the previous year; the range then starts at
                            ' week 1.
                            idx = DatePart(DateInterval.WeekOfYear, LIEFERZEIT_VON, FirstDayOfWeek.Monday, FirstWeekOfYear.FirstFourDays)
                            If Month(LIEFERZEIT_VON) = 1 AndAlso idx > 50 Then idx = 1
                        Else
                            idx = 1
                        End If
                        If i = Year(LIEFERZEIT_BIS) Then
                            idcol = DatePart(DateInterval.WeekOfYear, LIEFERZEIT_BIS, FirstDayOfWeek.Monday, FirstWeekOfYear.FirstFourDays)
                        Else
                            ' For years before the end year, the last week is the week number that
                            ' the same rule gives for 31 December.
                            idcol = DatePart(DateInterval.WeekOfYear, DateSerial(i, 12, 31), FirstDayOfWeek.Monday, FirstWeekOfYear.FirstFourDays)
                        End If

                        For j As Integer = idx To idcol
                            dt1.Columns.Add("SOLL_COL" & s2.Count, Type.GetType("System.Int32"))
                            dt1.Columns.Add("IST_COL" & s2.Count, Type.GetType("System.Int32"))
                            s2.Add(c_vertrag.Conv_Monat_Jahr_To_Txt(6, i, j))
                        Next
                    Next
            End Select
        End If
        ' The total columns are always added, even for Kod "" or an empty table, because the code
        ' below addresses them by name.
        dt1.Columns.Add("SOLL_SUMME", Type.GetType("System.Int32"))
        dt1.Columns.Add("IST_SUMME", Type.GetType("System.Int32"))
        ' PopulateColumns creates one grid column per dt1 column, so every name used with
        ' Columns.Item below must exist in dt1. Clearing the bands first drops the bands of any
        ' earlier call.
        bgcPlan.BeginUpdate()
        bgvPlan.Bands.Clear()
        bgvPlan.Columns.Clear()
        bgcPlan.DataSource = dt1
        bgvPlan.PopulateColumns()
        ' Left-fixed band holding the key and name columns, which stay in view while the period
        ' bands scroll.
        Dim g As DevExpress.XtraGrid.Views.BandedGrid.GridBand = bgvPlan.Bands.AddBand(" ")
        g.Fixed = FixedStyle.Left
        g.AppearanceHeader.TextOptions.HAlignment = HorzAlignment.Center
        bgvPlan.Columns.Item("ID").OwnerBand = g
        bgvPlan.Columns.Item("ID").Caption = "ID$"
        bgvPlan.Columns.Item("ID").Visible = False

        With bgvPlan.Columns.Item("CHK")
            .OwnerBand = g
            .Caption = " "
            ' The check box is editable only for a framework contract whose original ACL is the
            ' current one.
            .Visible = bolRahmenVertrag AndAlso IdAclOrg = C_SharedData.ID_ACL
            .OptionsColumn.AllowEdit = True
        End With

        With bgvPlan.Columns.Item("ID_VERTRAG_MENGEN")
            .OwnerBand = g
            .Visible = False
        End With

        With bgvPlan.Columns.Item("ACL")
            .OwnerBand = g
            .Caption = ColString.Item("6")
            .Visible = True
            .OptionsColumn.AllowEdit = False
            .AppearanceCell.BackColor = currentSkin.Colors.GetColor(CommonColors.DisabledControl)
        End With

        ' One band per period, captioned s2(i). It holds the editable target column SOLL_COLi and
        ' the read-only actual column IST_COLi, indexed exactly as they were added to dt1.
        For i As Integer = 0 To s2.Count - 1
            Dim g_ As DevExpress.XtraGrid.Views.BandedGrid.GridBand = bgvPlan.Bands.AddBand(s2(i))
            g_.Name = "MENGE_COL" & i

            With bgvPlan.Columns.Item("SOLL_COL" & i)
                .Caption = ColString.Item("2317")
                .Name = "SOLL_COL" & i
                .OwnerBand = g_
                .Visible = True
                .ColumnEdit = C_GridDX.FormatColNum("#,###,##0")
                .OptionsColumn.AllowEdit = True
            End With

            With bgvPlan.Columns.Item("IST_COL" & i)
                .Caption = ColString.Item("2316")
                .Name = "IST_COL" & i
                .OwnerBand = g_
                .Visible = True
                .ColumnEdit = C_GridDX.FormatColNum("#,###,##0")
                .OptionsColumn.AllowEdit = False

            End With
            C_GridDX.ColumnReadOnly(bgvPlan.Columns.Item("IST_COL" & i))

        Next
        ' Right-fixed band holding the two total columns, which are not editable and are shaded
        ' like disabled controls.
        Dim gSumMenge = bgvPlan.Bands.AddBand(ColString.Item("893"))
        gSumMenge.Fixed = FixedStyle.Right
        gSumMenge.AppearanceHeader.TextOptions.HAlignment = HorzAlignment.Center


        With bgvPlan.Columns.Item("SOLL_SUMME")
            .OwnerBand = gSumMenge
            .Visible = True
            .Caption = ColString.Item("2317")
            .AppearanceCell.BackColor = currentSkin.Colors.GetColor(CommonColors.DisabledControl)
            .OptionsColumn.AllowEdit = False
        End With

        With bgvPlan.Columns.Item("IST_SUMME")
            .OwnerBand = gSumMenge
            .Visible = True
            .Caption = ColString.Item("2316")
            .AppearanceCell.BackColor = currentSkin.Colors.GetColor(CommonColors.DisabledControl)
            .OptionsColumn.AllowEdit = False
        End With

        For Each col As BandedGridColumn In bgvPlan.Columns
        Next

        bgcPlan.EndUpdate()

exit_:
    End Sub

    ''' <summary>
    ''' Cells of the last row take the colors of column 1. BackColor2 is set to the same color so
    ''' the background is a single solid color.
    ''' </summary>
    Private Sub gvMain2_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs)

        Dim lastRowHandle As Integer
        lastRowHandle = CType(sender, GridView).GetRowHandle(CType(sender, GridView).RowCount - 1)


        If lastRowHandle = e.RowHandle Then
            Dim cell As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridCellInfo
            cell = e.Cell
            cell.Appearance.BackColor = CType(sender, GridView).Columns(1).AppearanceCell.BackColor
            cell.Appearance.BackColor2 = CType(sender, GridView).Columns(1).AppearanceCell.BackColor
            cell.Appearance.ForeColor = CType(sender, GridView).Columns(1).AppearanceCell.ForeColor
        End If
    End Sub

    ''' <summary>
    ''' Calls SumMsfg each time a cell editor closes in the plan view, so it runs after every edit.
    ''' </summary>
    Private Sub gvMain1_HiddenEditor(sender As Object, e As EventArgs) Handles bgvPlan.HiddenEditor
        SumMsfg()
    End Sub

    ''' <summary>
    ''' Enter in the second-to-last column of the second-to-last row wraps to the third column of
    ''' the first row and opens its editor. Handled stops the grid's own Enter handling.
    ''' </summary>
    Private Sub gvMain_KeyDown(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Dim gv As GridView = CType(sender, GridView)
            If Not IsNothing(gv.FocusedColumn) Then
                If (gv.FocusedColumn.FieldName = gv.Columns(gv.Columns.Count - 2).FieldName) And
                                                (gv.FocusedRowHandle = gv.GetRowHandle(gv.RowCount - 2)) Then

                    e.Handled = True
                    gv.FocusedColumn = gv.Columns(2)
                    gv.FocusedRowHandle = gv.GetRowHandle(0)
                    gv.Focus()
                    gv.ShowEditor()
                End If
            End If
            gv = Nothing
        End If
    End Sub


    ''' <summary>
    ''' A double-click starts bbiBearbeiten only when that item is enabled and always visible, and
    ''' only when the click lands in a row; header and empty-area clicks do nothing.
    ''' </summary>
    Private Sub gvPlan_DoubleClick(sender As Object, e As EventArgs)
        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = BarItemVisibility.Always Then
            Dim view As GridView = CType(sender, GridView)
            Dim pt As Point = view.GridControl.PointToClient(Control.MousePosition)
            Dim info As GridHitInfo = view.CalcHitInfo(pt)
            If info.InRow Then
                bbiBearbeiten.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs the custom procedure with the contract, user and current ACL ids. Column 0 of the first
    ''' result row gives the kind and column 1 the message, and an empty message is replaced by text
    ''' naming the procedure. INFO shows the message and returns 1, FEHLER shows an error and
    ''' returns -1, and SICHER returns 1 only on Yes. No rows, fewer than two columns or any other
    ''' kind return the initial 1.
    ''' </summary>
    Private Function CustPrufungBeforeSollmengenLieferplan(pIdVertragKopf As Integer) As Integer
        CustPrufungBeforeSollmengenLieferplan = 1
        Const StoredProcedureName = "cust_wfp_VERTRAG_MENGEN_LIEFERPLAN_MENGE_IST_UPD"
        Dim Pars1 As Microsoft.Data.SqlClient.SqlParameter()
        Dim dtCust As DataTable

        Pars1 = New Microsoft.Data.SqlClient.SqlParameter() {
            C_Data.ParBindInt32("pID_VERTRAG_KOPF", pIdVertragKopf),
            C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
            C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL)
        }
        dtCust = C_Data.Table(StoredProcedureName, Pars1)
        If dtCust.Rows.Count <> 0 Then
            If dtCust.Columns.Count < 2 Then Return CustPrufungBeforeSollmengenLieferplan
            Dim Info = dtCust.Rows(0).Item(0).ToString
            Dim Msg = IIf(Trim(dtCust.Rows(0).Item(1).ToString) = "", "leer sp ( " & StoredProcedureName & "  )", dtCust.Rows(0).Item(1).ToString)
            Select Case Info
                Case "INFO"
                    C_MssgBox.ucMssgBox(Msg, ucMssgBoxTyp.Info, "", "")
                Case "FEHLER"
                    C_MssgBox.ucMssgBox(Msg, ucMssgBoxTyp.Err, "", "")
                    Return -1
                Case "SICHER"
                    If C_MssgBox.ucMssgBox(Msg, ucMssgBoxTyp.YesNo, "", "") = vbYes Then
                        Return 1
                    Else
                        Return -1
                    End If
            End Select
        End If

    End Function

    ''' <summary>
    ''' Checks every data row of the plan view, including the quantity rows under each ACL.
    ''' </summary>
    Private Sub bbiAlle_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAlle.ItemClick
        For i As Integer = 0 To bgvPlan.DataRowCount - 1
            bgvPlan.SetRowCellValue(bgvPlan.GetRowHandle(i), "CHK", True)
        Next
    End Sub

    ''' <summary>
    ''' Unchecks every data row of the plan view, including the quantity rows.
    ''' </summary>
    Private Sub bbiDel_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDel.ItemClick
        For i As Integer = 0 To bgvPlan.DataRowCount - 1
            bgvPlan.SetRowCellValue(bgvPlan.GetRowHandle(i), "CHK", False)
        Next
    End Sub

    ''' <summary>
    ''' One handler serves all export items; the clicked item is passed along with the plan grid and
    ''' its view to c_grid.Export.
    ''' </summary>
    Private Sub Export_Click(sender As Object, e As ItemClickEventArgs) Handles _
        bbiExportToHTML.ItemClick, bbiExportToMHT.ItemClick, bbiExportToPDF.ItemClick, bbiExportToRTF.ItemClick, bbiExportToText.ItemClick,
        bbiExportToXLS.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToXML.ItemClick, bbiExportToCsv.ItemClick, bbiExportToImage.ItemClick
        c_grid.Export(bgcPlan, bgvPlan, e.Item)
    End Sub

#End Region

End Class
