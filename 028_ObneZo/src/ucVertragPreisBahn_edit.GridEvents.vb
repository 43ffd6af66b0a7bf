' Loads the rail price lines of one contract into the gvPreis grid, sets which of its columns are
' shown and editable, and copies the focused row into the detail editors. RefreshGrid runs the
' query and sets captions and repository editors by field name. It then refocuses a requested ID,
' restores the user's previous column order and widths, and calls the focus handler directly so
' the editors match the grid. valuedata loads the lookup lists for transport means, units and
' stations, and its station table dtBahnDatasource is the one RefreshGrid binds to the station
' column. Both the row-change handler and the row-leave check depend on the edit toggle btsiEdit.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Localization
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports LanviVo
Imports JalviVia

Partial Public Class ucVertragPreisBahn_edit
    Inherits ucBaseVertragPreis_Edit

    ''' <summary>
    ''' Rebuilds the grid from the database; pSelId is the ID of the price line to focus afterwards,
    ''' and 0 means no row is requested.
    ''' </summary>
    Private Sub RefreshGrid(ByVal pSelId As Integer)

        Dim DefaultLayout As New List(Of ColSettings)
        '#1#Set Layout Standart
        Dim strSql As String
        ' Saves the field name, position and width of every column before the data source is
        ' replaced, so the user's arrangement survives the reload. This is skipped while bolLoad
        ' is set, and also on the first load, when the view has no columns yet.
        If bolLoad = False And gvPreis.Columns.Count > 0 Then
            For iii As Int32 = 0 To gvPreis.Columns.Count - 1
                DefaultLayout.Add(New ColSettings(gvPreis.Columns(iii).FieldName, gvPreis.Columns(iii).VisibleIndex, gvPreis.Columns(iii).Width, 0))
            Next
        End If

        ' The query selects from a one-row derived table holding IdVertragKopf and left joins the
        ' price lines, so the result always has at least one row. A contract without prices yields
        ' a single row whose price columns are all NULL. NICHT_DRUCKEN is turned into 0 when NULL,
        ' so the CBool in the focus handler never sees DBNull.
        strSql = "SELECT VERTRAG_PREIS_BAHN.ID, VERTRAG_PREIS_BAHN.ORDNUNG,VERTRAG_PREIS_BAHN.BEZEICHNUNG, T_ME.KURZ, T_ME.LANG, VERTRAG_PREIS_BAHN.PREIS, " &
                "VERTRAG_PREIS_BAHN.ID_T_TRANSPORTMITTEL , T_TRANSPORTMITTEL.KURZ As T_TRANSPORTMITTEL_KURZ, T_TRANSPORTMITTEL.LANG As T_TRANSPORTMITTEL_LANG, " &
                "VERTRAG_PREIS_BAHN.KM_VON, VERTRAG_PREIS_BAHN.KM_BIS, VERTRAG_PREIS_BAHN.ID_T_BAHN_STATION, T_BAHN_STATION.LANG T_BAHN_STATION_LANG , " &
                "VERTRAG_PREIS_BAHN.DATUM_GUELTIG_BIS , VERTRAG_PREIS_BAHN.ID_T_ME, ISNULL(VERTRAG_PREIS_BAHN.NICHT_DRUCKEN, 0) As NICHT_DRUCKEN, T_BAHN_STATION.NUMMER T_BAHN_STATION_NUMMER " &
                "FROM (SELECT " & IdVertragKopf & " AS ID ) KOPF Left Join VERTRAG_PREIS_BAHN On VERTRAG_PREIS_BAHN.ID_VERTRAG = KOPF.ID " &
                "Left Join T_ME ON T_ME.ID = VERTRAG_PREIS_BAHN.ID_T_ME " &
                "Left Join T_TRANSPORTMITTEL ON T_TRANSPORTMITTEL.ID = VERTRAG_PREIS_BAHN.ID_T_TRANSPORTMITTEL " &
                "Left Join T_BAHN_STATION ON T_BAHN_STATION.ID = VERTRAG_PREIS_BAHN.ID_T_BAHN_STATION " &
                "ORDER BY VERTRAG_PREIS_BAHN.ORDNUNG"

        gcPreis.DataSource = DorlaVex.C_Data.Table(strSql)

        ' Columns are matched by field name. Each named case sets a caption taken from the
        ' matching detail editor, fixes sorting, filtering and position, and decides whether the
        ' cell may be edited in place.
        With gvPreis
            Dim LookUpCols As String
            Dim x As Integer
            For x = 0 To .Columns.Count - 1
                LookUpCols = .Columns(x).FieldName
                Select Case LookUpCols

                    Case "ORDNUNG"
                        .Columns(x).Caption = ColString("752")
                        .Columns(x).OptionsColumn.AllowMove = False
                        .Columns(x).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
                        .Columns(x).OptionsFilter.AllowFilter = False
                        .Columns(x).OptionsColumn.AllowShowHide = False
                        gvPreis.Columns(x).OptionsColumn.AllowEdit = False

                    Case "BEZEICHNUNG"
                        .Columns(x).Caption = uctBezeichnung.ValueCaption
                        .Columns(x).OptionsColumn.AllowMove = False
                        .Columns(x).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
                        .Columns(x).OptionsFilter.AllowFilter = False
                        .Columns(x).OptionsColumn.AllowShowHide = False
                        gvPreis.Columns(x).OptionsColumn.AllowEdit = False

                    Case "PREIS"
                        .Columns(x).Caption = ucnPreis.ValueCaption
                        .Columns(x).OptionsColumn.AllowMove = False
                        .Columns(x).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
                        .Columns(x).OptionsFilter.AllowFilter = False
                        .Columns(x).OptionsColumn.AllowShowHide = False
                        .Columns(x).ColumnEdit = C_GridDX.FormatColNum("###,##0.00")
                        gvPreis.Columns(x).OptionsColumn.AllowEdit = True
                        ' The key handler is attached to the editor instance that FormatColNum
                        ' returned, so the DirectCast requires that call to return a
                        ' RepositoryItemCalcEdit.
                        AddHandler DirectCast(.Columns(x).ColumnEdit, RepositoryItemCalcEdit).QueryProcessKey, AddressOf riPreisEinh_QueryProcessKey

                    Case "KURZ"
                        .Columns(x).Caption = uchMe.ValueCaption
                        .Columns(x).OptionsColumn.AllowMove = False
                        .Columns(x).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
                        .Columns(x).OptionsFilter.AllowFilter = False
                        .Columns(x).OptionsColumn.AllowShowHide = False
                        gvPreis.Columns(x).OptionsColumn.AllowEdit = False

                    Case "ID_T_TRANSPORTMITTEL"
                        .Columns(x).Caption = uchTransportmittel.ValueCaption
                        .Columns(x).OptionsColumn.AllowMove = False
                        .Columns(x).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
                        .Columns(x).OptionsFilter.AllowFilter = False
                        .Columns(x).OptionsColumn.AllowShowHide = False
                        ' This is the same transport-means query that valuedata uses for
                        ' uchTransportmittel: admitted entries whose group is not flagged IST_LKW,
                        ' in LDNR order. The two queries must be kept in step.
                        .Columns(x).ColumnEdit = C_GridDX.FormatLookUpEdit(DorlaVex.C_Data.Table("SELECT T_TRANSPORTMITTEL.ID,T_TRANSPORTMITTEL.KURZ,T_TRANSPORTMITTEL.LANG FROM T_TRANSPORTMITTEL LEFT JOIN T_TRANSPORTMITTEL_GR ON T_TRANSPORTMITTEL_GR.ID = T_TRANSPORTMITTEL.ID_T_TRANSPORTMITTEL_GR WHERE T_TRANSPORTMITTEL.UNZULASSIG=0 AND T_TRANSPORTMITTEL_GR.IST_LKW=0 ORDER BY T_TRANSPORTMITTEL.LDNR"))
                        gvPreis.Columns(x).OptionsColumn.AllowEdit = False

                    Case "KM_VON"
                        .Columns(x).Caption = ucnKMVon.ValueCaption
                        .Columns(x).OptionsColumn.AllowMove = False
                        .Columns(x).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
                        .Columns(x).OptionsFilter.AllowFilter = False
                        .Columns(x).OptionsColumn.AllowShowHide = False
                        .Columns(x).ColumnEdit = C_GridDX.FormatColNum("####0")
                        gvPreis.Columns(x).OptionsColumn.AllowEdit = False

                    Case "KM_BIS"
                        .Columns(x).Caption = ucnKmBis.ValueCaption
                        .Columns(x).OptionsColumn.AllowMove = False
                        .Columns(x).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
                        .Columns(x).OptionsFilter.AllowFilter = False
                        .Columns(x).OptionsColumn.AllowShowHide = False
                        .Columns(x).ColumnEdit = C_GridDX.FormatColNum("####0")
                        gvPreis.Columns(x).OptionsColumn.AllowEdit = False

                    Case "ID_T_BAHN_STATION"
                        .Columns(x).Caption = uchBahnhof.ValueCaption
                        .Columns(x).OptionsColumn.AllowMove = False
                        .Columns(x).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
                        .Columns(x).OptionsFilter.AllowFilter = False
                        .Columns(x).OptionsColumn.AllowShowHide = False
                        ' Station IDs are shown through the station table loaded in valuedata,
                        ' including its leading blank row, with NUMMER passed as the second
                        ' argument.
                        .Columns(x).ColumnEdit = C_GridDX.FormatLookUpEdit(dtBahnDatasource, "NUMMER")
                        gvPreis.Columns(x).OptionsColumn.AllowEdit = True

                    Case "T_BAHN_STATION_LANG"
                        .Columns(x).Caption = uchBahnhof.ValueCaption & " Name"
                        .Columns(x).OptionsColumn.AllowMove = False
                        .Columns(x).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
                        .Columns(x).OptionsFilter.AllowFilter = False
                        .Columns(x).OptionsColumn.AllowShowHide = False
                        gvPreis.Columns(x).OptionsColumn.AllowEdit = False

                    ' Of the shown columns, only DATUM_GUELTIG_BIS lets the user move or hide it.
                    Case "DATUM_GUELTIG_BIS"
                        .Columns(x).Caption = ucdDatumGultigBis.ValueCaption
                        .Columns(x).OptionsColumn.AllowMove = True
                        .Columns(x).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
                        .Columns(x).OptionsFilter.AllowFilter = False
                        .Columns(x).OptionsColumn.AllowShowHide = True
                        .Columns(x).ColumnEdit = C_GridDX.FormatColDate
                        gvPreis.Columns(x).OptionsColumn.AllowEdit = True

                    Case "NICHT_DRUCKEN"
                        .Columns(x).Caption = lcNichtDrucken.Text
                        .Columns(x).OptionsColumn.AllowMove = False
                        .Columns(x).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
                        .Columns(x).OptionsFilter.AllowFilter = False
                        .Columns(x).OptionsColumn.AllowShowHide = False
                        gvPreis.Columns(x).OptionsColumn.AllowEdit = True
                    ' Every other field, such as ID, LANG and ID_T_ME, stays in the data row for
                    ' the focus handler but is hidden and kept out of the customization form.
                    Case Else
                        .Columns(x).Visible = False
                        .Columns(x).OptionsColumn.AllowMove = False
                        .Columns(x).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next
        End With

        Dim RowInd As Integer
        ' LocateByDisplayText searches the ID column for the text of pSelId, starting at row
        ' handle 0, which is RowInd's initial value. When nothing matches it returns
        ' Integer.MinValue, and the focus is left where the grid put it.
        If pSelId <> 0 Then
            RowInd = gvPreis.LocateByDisplayText(RowInd, gvPreis.Columns("ID"), pSelId)
            If RowInd <> Integer.MinValue Then
                gvPreis.FocusedRowHandle = RowInd
            End If
        End If
        Application.DoEvents()
        gvPreis.BeginUpdate()
        '#1.1#View Layout
        If DefaultLayout.Count > 0 Then
            ' Only visible columns are restored, and each takes the saved VisibleIndex and Width
            ' of the entry with the same field name. For example, a BEZEICHNUNG column saved at
            ' index 2 with width 150 comes back at index 2 and 150 wide. Columns without a saved
            ' entry keep their default placement.
            For II As Int32 = 0 To gvPreis.Columns.Count - 1
                If gvPreis.Columns(II).Visible = True Then
                    Dim dddv = gvPreis.Columns(II).FieldName
                    Dim findRows = From dres In DefaultLayout Select dres Where dres.ColName = dddv
                    Dim z As ColSettings = findRows.FirstOrDefault
                    If Not z Is Nothing Then
                        With gvPreis.Columns(II)
                            .VisibleIndex = z.ColIndex
                            .Width = z.ColWidth
                        End With
                    End If
                End If
            Next
        End If
        gvPreis.EndUpdate()

        ' The handler does not use its arguments, so calling it with Nothing refreshes the detail
        ' editors from whatever row is now focused.
        gvPreis_FocusedRowChanged(Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' Copies the focused row into the detail editors, but only while btsiEdit is unchecked, so
    ''' moving in the grid never overwrites values that are being edited.
    ''' </summary>
    Private Sub gvPreis_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvPreis.FocusedRowChanged
        If btsiEdit.Checked = False Then
            ' For a negative handle GetDataRow gives Nothing; the With block still works because
            ' that branch never reads a member of it.
            With gvPreis.GetDataRow(gvPreis.FocusedRowHandle)
                If gvPreis.FocusedRowHandle < 0 Then
                    uctBezeichnung.Value = ""
                    uchMe.ValueID = ""
                    uchMe.Value = ""
                    uchMe.ValueLong = ""
                    ucnPreis.Value = ""
                    uchTransportmittel.ValueID = ""
                    uchTransportmittel.Value = ""
                    uchTransportmittel.ValueLong = ""
                    ucnKMVon.Value = ""
                    ucnKmBis.Value = ""
                    uchBahnhof.ValueID = ""
                    uchBahnhof.Value = ""
                    uchBahnhof.ValueLong = ""
                    ucdDatumGultigBis.Value = ""
                    uccNichtDrucken.ValueChecked = False
                Else
                    ' On the all-NULL row of a contract without prices, ToString on DBNull gives
                    ' empty strings, so the editors end up blank much as in the branch above.
                    uctBezeichnung.Value = .Item("BEZEICHNUNG").ToString
                    uchMe.ValueID = .Item("ID_T_ME").ToString
                    uchMe.Value = .Item("KURZ").ToString
                    uchMe.ValueLong = .Item("LANG").ToString
                    uchTransportmittel.ValueID = .Item("ID_T_TRANSPORTMITTEL").ToString
                    uchTransportmittel.Value = .Item("T_TRANSPORTMITTEL_KURZ").ToString
                    uchTransportmittel.ValueLong = .Item("T_TRANSPORTMITTEL_LANG").ToString
                    ucnKMVon.Value = .Item("KM_VON").ToString
                    ucnKmBis.Value = .Item("KM_BIS").ToString
                    ' The date is assigned as the raw cell object without ToString, so a DBNull
                    ' reaches the date editor unchanged.
                    ucdDatumGultigBis.Value = .Item("DATUM_GUELTIG_BIS")
                    uchBahnhof.ValueID = .Item("ID_T_BAHN_STATION").ToString
                    uchBahnhof.Value = .Item("T_BAHN_STATION_NUMMER").ToString
                    uchBahnhof.ValueLong = .Item("T_BAHN_STATION_LANG").ToString
                    ' The price is passed through a formatting call with the pattern 0.00 rather
                    ' than plain ToString.
                    ucnPreis.Value = CalbeTra.c_format.to_string(.Item("PREIS"), "0.00")
                    uccNichtDrucken.ValueChecked = CBool(.Item("NICHT_DRUCKEN"))
                End If
            End With
            ' ucnKmBis_ValueChanged is called after all editors are filled, so its logic sees the
            ' new row's values; EnableButtons(True) follows.
            ucnKmBis_ValueChanged()
            EnableButtons(True)
        End If
    End Sub

    Private Sub gvPreis_BeforeLeaveRow(ByVal sender As Object, ByVal e As RowAllowEventArgs) Handles gvPreis.BeforeLeaveRow
        ' Leaving the focused row is allowed only when bbiClose is enabled or the edit toggle is
        ' checked; otherwise the focus stays on the current row.
        e.Allow = bbiClose.Enabled Or btsiEdit.Checked
    End Sub

    ''' <summary>
    ''' Trims the grid's context menus. The column header menu hides its sort, clear sorting, column
    ''' chooser, filter editor and group box items and makes every other item visible, and the
    ''' footer summary menu has all of its items hidden.
    ''' </summary>
    Private Sub gvPreis_PopupMenuShowing(ByVal sender As Object, ByVal e As PopupMenuShowingEventArgs) Handles gvPreis.PopupMenuShowing
        Select Case e.MenuType
            Case GridMenuType.Column
                Dim colMenu As DevExpress.XtraGrid.Menu.GridViewColumnMenu = e.Menu
                Dim tag As Object
                Dim i As Integer
                For i = 0 To colMenu.Items.Count - 1
                    tag = colMenu.Items(i).Tag
                    If tag = GridStringId.MenuColumnSortAscending _
                    OrElse tag = GridStringId.MenuColumnSortDescending _
                    OrElse tag = GridStringId.MenuColumnClearSorting _
                    OrElse tag = GridStringId.MenuColumnColumnCustomization _
                    OrElse tag = GridStringId.MenuColumnFilterEditor _
                    OrElse tag = GridStringId.MenuColumnGroupBox Then
                        colMenu.Items(i).Visible = False
                    Else
                        colMenu.Items(i).Visible = True
                    End If
                Next
            Case GridMenuType.Summary
                Dim footerMenu As DevExpress.XtraGrid.Menu.GridViewFooterMenu = e.Menu
                Dim i As Integer
                For i = 0 To footerMenu.Items.Count - 1
                    footerMenu.Items(i).Visible = False
                Next
        End Select
    End Sub

    ''' <summary>
    ''' Fills the lookup lists of the detail editors and loads the station table used by the grid's
    ''' station column.
    ''' </summary>
    Private Sub valuedata()

        C_Comm.uchSQL(uchTransportmittel, "SELECT T_TRANSPORTMITTEL.ID,T_TRANSPORTMITTEL.KURZ,T_TRANSPORTMITTEL.LANG FROM T_TRANSPORTMITTEL " &
                                           "LEFT JOIN T_TRANSPORTMITTEL_GR ON T_TRANSPORTMITTEL_GR.ID = T_TRANSPORTMITTEL.ID_T_TRANSPORTMITTEL_GR " &
                                           "WHERE T_TRANSPORTMITTEL.UNZULASSIG=0 AND T_TRANSPORTMITTEL_GR.IST_LKW=0 ORDER BY T_TRANSPORTMITTEL.LDNR")

        ' Only units that are admitted and flagged TRANSP are offered. A NULL flag counts as 0, so
        ' a unit whose TRANSP is NULL is left out.
        C_Comm.uchSQL(uchMe, "Select T_ME.ID, T_ME.KURZ, T_ME.LANG  " &
                      "FROM T_ME WHERE ISNULL(T_ME.UNZULASSIG, 0)=0 And ISNULL(T_ME.TRANSP,0)=1 ORDER BY T_ME.LDNR")

        ' The nation short code column takes its header from ColString("1011"), placed in square
        ' brackets as the column alias. Stations are ordered by nation, then by LDNR, then by
        ' station number.
        Dim strSQL As String =
            "SELECT T_BAHN_STATION.ID, T_BAHN_STATION.NUMMER, T_BAHN_STATION.LANG, T_NATIONEN.KURZ_INTER [" & ColString("1011") & "]  FROM T_BAHN_STATION " &
            " LEFT JOIN T_NATIONEN ON T_NATIONEN.ID= T_BAHN_STATION.ID_T_NATIONEN " &
            " WHERE ISNULL(T_BAHN_STATION.UNZULASSIG,0) =0 ORDER BY T_NATIONEN.KURZ_INTER, T_BAHN_STATION.LDNR, T_BAHN_STATION.NUMMER"

        C_Comm.uchSQL(uchBahnhof, strSQL)
        ' The same query runs a second time into dtBahnDatasource, because RefreshGrid binds the
        ' grid's station column to this table rather than to the editor.
        dtBahnDatasource = DorlaVex.C_Data.Table(strSQL)
        ' A blank row is inserted at position 0 so the grid lookup offers an empty choice first;
        ' when the query returns no stations, the table stays empty.
        If dtBahnDatasource.Rows.Count > 0 Then dtBahnDatasource.Rows.InsertAt(dtBahnDatasource.NewRow, 0)
    End Sub

End Class
